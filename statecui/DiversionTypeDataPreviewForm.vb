' Shows every diversion record for one structure, identified by its WDID, in a grid. WDID must be
' set before the form loads. Load logs in and attaches the session header the same way as the
' measurement-type preview, then fetches by WDID alone.
Imports statecui.us.co.state.zalmenex.www

Public Class DiversionDataPreviewForm

    Private wd_id As String

    Public Property WDID() As String
        Get
            Return Me.wd_id
        End Get
        Set(ByVal value As String)
            Me.wd_id = value
        End Set
    End Property

    Private Sub DiversionTypeDataPreviewForm_Load(ByVal sender As Object, _
                                                  ByVal e As System.EventArgs) Handles MyBase.Load

        Dim statecu As New StateCU
        Dim newHeader As HbAuthenticationHeader
        Dim login As New Login
        newHeader = New HbAuthenticationHeader

        Dim structure_array As StructureDiversionsTS()

        'Login
        login = statecu.StateCuLogin(Dimensions.hbws_username, Dimensions.hbws_password)

        'Set the authentication header
        newHeader.UserNum = login.userNum
        newHeader.SessionID = login.sessionId.ToString()
        statecu.HbAuthenticationHeaderValue = newHeader

        ' The wait cursor is set after the login, so only the fetch and binding run inside the
        ' Try.
        Me.Cursor = Cursors.WaitCursor
        Try

        structure_array = statecu.GetStructureDiversions(wd_id)

        ' The array is bound directly, so each public property becomes a column with its default
        ' header and width.
        Me.DataGridView1.DataSource = structure_array

        Me.Text = "Preview structure " + wd_id + " diversion data."

        Finally
        Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
