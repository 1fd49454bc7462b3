' Shows one structure's monthly diversion amounts for a single measurement type in a grid. The
' caller must set measurementNumber, measurementType and identifier before the form loads, because
' Load reads them only once. On load the form logs in to the StateCU service with the configured
' credentials. It then attaches the returned user number and session ID as an authentication
' header, fetches the time series and binds it to the grid.
Imports statecui.us.co.state.zalmenex.www

Public Class DiversionDataPreviewForm2

    ''' <summary>
    ''' Defaults to zero until measurementNumber is set, and is sent as-is to the service query.
    ''' </summary>
    Private measurement_number As Integer = 0
    Private measurement_type As String = ""

    ''' <summary>
    ''' Appears only in the window title and plays no part in the query.
    ''' </summary>
    Private identifier_ As String = ""

    Public Property measurementType() As String
        Get
            Return measurement_type
        End Get
        Set(ByVal value As String)
            measurement_type = value
        End Set
    End Property

    Public Property identifier() As String
        Get
            Return identifier_
        End Get
        Set(ByVal value As String)
            identifier_ = value
        End Set
    End Property

    Public Property measurementNumber() As Integer
        Get
            Return measurement_number
        End Get
        Set(ByVal value As Integer)
            measurement_number = value
        End Set
    End Property

    Private Sub DiversionDataPreviewForm2_Load(ByVal sender As Object, _
                                               ByVal e As System.EventArgs) Handles MyBase.Load

        Dim statecu As New StateCU
        Dim newHeader As HbAuthenticationHeader
        Dim login As New Login
        newHeader = New HbAuthenticationHeader

        Dim structure_array As StructureDiversionsTS()

        ' The wait cursor covers the login and the fetch, and the Finally block restores it even
        ' if a service call throws.
        Me.Cursor = Cursors.WaitCursor
        Try

        'Login
        login = statecu.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)

        'Set the authentication header
        newHeader.UserNum = login.userNum
        newHeader.SessionID = login.sessionId.ToString()
        ' The header has to be attached before the data request so that the request carries the
        ' session from the login.
        statecu.HbAuthenticationHeaderValue = newHeader

        structure_array = statecu.GetStructureMeasTypeDiversions(measurement_number, _
                                                                 measurement_type)

        Me.Text = "Preview diversion data (" + identifier_ + ")"

        ' If the result is Nothing, the grid stays empty while the title still shows the
        ' identifier.
        If structure_array IsNot Nothing Then
            With Me.DataGridView1
                .DataSource = structure_array

                ' Every bound column is hidden first, so only the three re-enabled below appear,
                ' ordered Year, Month, Diversion by DisplayIndex.
                For Each col As DataGridViewColumn In .Columns
                    col.Visible = False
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

                With .Columns("amount")
                    .Visible = True
                    .Width = 150
                    .HeaderText = "Diversion (AF)"
                    .DisplayIndex = 2
                End With
            End With
        End If

        Finally
        Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
