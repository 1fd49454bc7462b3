Option Strict Off
Option Explicit On
''' <summary>
''' Shown after an editor has written a data file. Every caller first puts the name of the file just
''' written into scenfl; Yes records that file in the open scenario's .rcu under the key its
''' extension stands for (ConvertFileTypeTokenToFileTypeAndExtension), No leaves the .rcu as it is.
''' </summary>
Friend Class frmScenSave
    Dim FileType As String
    Dim FileExt As String

    Private Sub frmScenSave_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        FileType = ""
        FileExt = ""
        ' The key is the file's extension, e.g. ".cch" gives CropCharacteristic.
        ConvertFileTypeTokenToFileTypeAndExtension(LCase(Mid(scenfl, InStrRev(scenfl, ".") + 1)), FileType, FileExt)
        Label2.Text = scenfl
        If FileType = "" Or FileExt = "shp" Or FileExt = "gis" Then
            Label3.Text = "This is not a scenario file type, so it cannot be recorded in the scenario file (" & scenfull & ")."
            cmdYes.Enabled = False
        Else
            Label3.Text = "Record this file as the " & FileType & " file of the open scenario (" & scenfull & ")?"
            cmdYes.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The .rcu is rebuilt from the file-name variables, as the editors' Save As does, with the
    ''' entry of this key set to the saved file.
    ''' </summary>
    Private Sub cmdYes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdYes.Click
        LoadRCUDataIntoSourceDataSet()
        For Each row As DataRow In StateCUSourceDataSet.Tables("scenario_files").Select("token = '" & FileType & "'")
            row("file_name") = scenfl
        Next
        CheckRCUDataInSourceDataSet()
        CopyRCUCopiedRecordsFromSourceToTargetDataset()
        CopyRCUFileFromSourceToTargetDataset()
        CreateRCUFileFromTargetDataset(scenfull, "# Modified (updated " & FileExt & " file name) by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
        Me.Close()
    End Sub

    Private Sub cmdNo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNo.Click
        Me.Close()
    End Sub
End Class
