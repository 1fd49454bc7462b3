' Previews a climate station's mean monthly temperatures fetched from the StateCU web service.
' Callers set meanTempId and stationID before showing the form, because Load uses them to fetch
' the data and build the title. Load first logs in and attaches the returned user number and
' session to the service header, then calls the service and binds the result.
Imports statecui.us.co.state.zalmenex.www
Imports System
Imports System.Windows.Forms

Public Class TemperatureDataPreviewForm

    Private mean_temp_id As Integer
    Private station_id As String

    Public Property meanTempId() As Integer
        Get
            Return mean_temp_id
        End Get
        Set(ByVal value As Integer)
            mean_temp_id = value
        End Set
    End Property


    Public Property stationID() As String
        Get
            Return station_id
        End Get
        Set(ByVal value As String)
            station_id = value
        End Set
    End Property

    Private Sub TemperatureDataPreviewForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim service As StateCU = New StateCU
        Dim hba As HbAuthenticationHeader = New HbAuthenticationHeader
        Dim loginInfo As Login = New Login
        Me.Text = "Temperature Data Preview Form"
        ' Every service call after this one is authenticated by the header built from this login.
        loginInfo = service.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)
        hba.UserNum = loginInfo.userNum
        hba.SessionID = loginInfo.sessionId.ToString
        service.HbAuthenticationHeaderValue = hba

        ' The Finally block restores the cursor even if the fetch or the grid setup throws.
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        Try
        Me.DataGridView1.Enabled = True
        Me.DataGridView1.DataSource = Nothing
        Me.Text = "Preview climate station " & station_id & " mean monthly temperature data"

        Dim TempData() As MonthlyTemp = service.GetStationTemp(Me.mean_temp_id, 0, 0)

        With Me.DataGridView1
            ' Binding the array generates one column per public member of MonthlyTemp. All of them
            ' are hidden first, and then only year, month and mean temperature are shown, in that
            ' order.
            .DataSource = TempData

            ' Hide all columns
            Dim c As DataGridViewColumn
            For Each c In .Columns
                c.Visible = False
            Next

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
            With .Columns("meanTemp")
                .Visible = True
                .Width = 150
                .HeaderText = "Mean temp. (deg F)"
                .DisplayIndex = 2
            End With

            ' The first row is selected only when the service returned data.
            If .Rows.Count > 0 Then
                .Rows(0).Selected = True
            End If
        End With

        Finally
        Me.Cursor = Windows.Forms.Cursors.Default
        End Try
    End Sub
End Class
