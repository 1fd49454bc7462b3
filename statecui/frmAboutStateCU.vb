Option Strict Off
Option Explicit On
''' <summary>
''' About box from Help > About StateCU: the program's name, version, description and copyright as
''' the assembly states them.
''' </summary>
Friend Class frmAboutStateCU

    Private Sub frmAboutStateCU_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        With My.Application.Info
            Me.Text = "About " & .Title
            lblTitle.Text = .Title
            lblVersion.Text = "Version " & .Version.ToString
            lblDescription.Text = .Description
            lblCopyright.Text = .Copyright
        End With
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub
End Class
