''' <summary>
''' Edit › Crop Characteristics/Coefficients: the Newcrop form on the scenario's .cch and, through
''' its View/Edit Crop Coefficients button, frmCropCoef on the .kbc curve of the chosen crop (the
''' .kpm curve in a Penman-Monteith scenario, the structure sample).
''' </summary>
Public Class CropEditorTests

    Private Const CornRow As Integer = 1 ' CORN_GRAIN, the second crop of either sample

    ''' <summary>The crop form as Edit › Crop Characteristics/Coefficients loads it, on the corn row.</summary>
    Private Shared Function ShowCropsOnCorn() As statecui.Newcrop
        ' This is the My.Forms default instance. Once it is closed, the next call builds a new
        ' form, and that form loads the .cch again, which the reopen check depends on.
        Dim crops As statecui.Newcrop = statecui.My.MyProject.Forms.Newcrop
        crops.Show()
        ' Selecting the corn row fills the text boxes with corn's values; the reopen check reads
        ' Text11 this way.
        crops.List1.SelectedIndex = CornRow
        Return crops
    End Function

    ''' <summary>
    ''' Queued for frmScenSave, so that any save that asks about the scenario gets No and the modal
    ''' dialog closes.
    ''' </summary>
    Private Shared Sub AnswerNo(dialog As statecui.frmScenSave)
        dialog.cmdNo.PerformClick()
    End Sub

    ''' <summary>Types into a coefficient cell and leaves it in edit mode, as a user does before choosing Save.</summary>
    Private Shared Sub TypeCoefficient(coefficients As statecui.frmCropCoef, row As Integer, text As String)
        Dim grid As DataGridView = coefficients.DataGridView1
        ' Column 1 holds the coefficient; the row picks the point on the curve.
        grid.CurrentCell = grid.Item(1, row)
        ' BeginEdit(True) creates the EditingControl, which does not exist until editing starts.
        ' The typed text stays uncommitted, so it reaches the file only if Save ends the edit
        ' itself.
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
    End Sub

    <Fact>
    Public Sub ACropValueChangedAndSavedIsReadBackFromTheCchFile()
        Dim folder As String = OpenCopyOfSample("climate")

        Using answers As New MessageBoxAnswerer(), saved As New OnShown(Of statecui.frmScenSave)(AddressOf AnswerNo)
            Dim crops As statecui.Newcrop = ShowCropsOnCorn()
            ' Text11 is saved in characters 98 to 103 of the crop's .cch line, which Mid(corn, 98,
            ' 6) reads back.
            crops.Text11.Text = "4.5"
            crops.mnuSave_Click(Nothing, EventArgs.Empty)
            ' Closing on a crop other than alfalfa shows no message for its blank cutting fields.
            Assert.Empty(answers.Texts)
        End Using

        ' Single fails if the CORN_GRAIN.TR21 line is missing or appears twice.
        Dim corn As String = File.ReadAllLines(Path.Combine(folder, "climsample.cch")).Single(Function(line) line.StartsWith("CORN_GRAIN.TR21"))
        Assert.Equal("4.5", Mid(corn, 98, 6).Trim())
        Using New MessageBoxAnswerer()
            Dim reopened As statecui.Newcrop = ShowCropsOnCorn()
            Assert.Equal("4.5", reopened.Text11.Text)
            ' The list still holds the sample's four crops, so the save neither added nor dropped
            ' one.
            Assert.Equal(4, reopened.List1.Items.Count)
            reopened.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ACoefficientChangedAndSavedIsReadBackFromTheKbcFile()
        Dim folder As String = OpenCopyOfSample("climate")

        Dim edit As Action(Of statecui.frmCropCoef) = Sub(coefficients)
                                                          ' Row 1 is corn's second point. Its line in the .kbc
                                                          ' is two below the crop header (header + 2), where
                                                          ' it appears as "5  0.47".
                                                          TypeCoefficient(coefficients, 1, "0.47")
                                                          coefficients.mnuSave_Click(Nothing, EventArgs.Empty)
                                                      End Sub
        Using answers As New MessageBoxAnswerer(), saved As New OnShown(Of statecui.frmScenSave)(AddressOf AnswerNo), editor As New OnShown(Of statecui.frmCropCoef)(edit)
            ' Command3 opens frmCropCoef for the selected crop and returns once that form has
            ' closed.
            ShowCropsOnCorn().Command3.PerformClick()
        End Using

        Dim lines As String() = File.ReadAllLines(Path.Combine(folder, "climsample.kbc"))
        ' The header is matched on trimmed text, so leading spaces in the file do not change the
        ' match.
        Dim header As Integer = Array.FindIndex(lines, Function(line) line.Trim().StartsWith("2 CORN_GRAIN.TR21"))
        Assert.Equal({"5", "0.47"}, lines(header + 2).Split({" "c}, StringSplitOptions.RemoveEmptyEntries))
        Dim shown As Object = Nothing
        Dim look As Action(Of statecui.frmCropCoef) = Sub(coefficients)
                                                          ' The cell is read inside the handler, because the
                                                          ' form is closed when Command3 returns.
                                                          shown = coefficients.DataGridView1.Item(1, 1).Value
                                                          coefficients.mnuExit_Click(Nothing, EventArgs.Empty)
                                                      End Sub
        Using answers As New MessageBoxAnswerer(), viewer As New OnShown(Of statecui.frmCropCoef)(look)
            Dim crops As statecui.Newcrop = ShowCropsOnCorn()
            crops.Command3.PerformClick()
            crops.Close()
        End Using
        ' CSng makes the comparison independent of whether the cell holds text or a number.
        Assert.Equal(0.47F, CSng(shown))
    End Sub

    <Fact>
    Public Sub APenmanMonteithCoefficientSavedIsReadBackFromTheKpmFile()
        Dim folder As String = OpenCopyOfSample("structure")
        Dim points As Integer = 0

        Dim edit As Action(Of statecui.frmCropCoef) = Sub(coefficients)
                                                          points = coefficients.DataGridView1.Rows.Count
                                                          ' Row 12 is point 13 of 22, the second point counted
                                                          ' by days. In the .kpm it sits 13 lines below the
                                                          ' header, beside its x value 20. The next crop
                                                          ' header at header + 23 shows that the save kept all
                                                          ' 22 points.
                                                          TypeCoefficient(coefficients, 12, "0.97")
                                                          coefficients.mnuSave_Click(Nothing, EventArgs.Empty)
                                                      End Sub
        Using answers As New MessageBoxAnswerer(), saved As New OnShown(Of statecui.frmScenSave)(AddressOf AnswerNo), editor As New OnShown(Of statecui.frmCropCoef)(edit)
            ShowCropsOnCorn().Command3.PerformClick()
        End Using

        ' Corn's curve: 11 points by percent of the time to effective cover, 11 by days after it.
        Assert.Equal(22, points)
        Dim lines As String() = File.ReadAllLines(Path.Combine(folder, "strsample.kpm"))
        Dim header As Integer = Array.FindIndex(lines, Function(line) line.Trim() = "2 CORN_GRAIN.ASCEPM")
        Assert.Equal({"20", "0.97"}, lines(header + 13).Split({" "c}, StringSplitOptions.RemoveEmptyEntries))
        Assert.Equal("3 GRASS_PASTURE.ASCEPM", lines(header + 23).Trim())
    End Sub

    <Fact>
    Public Sub ARejectedCropValueShowsItsMessage()
        OpenCopyOfSample("climate")

        Using answers As New MessageBoxAnswerer()
            Dim crops As statecui.Newcrop = ShowCropsOnCorn()
            crops.Text11.Focus()
            crops.Text11.Text = "25"
            crops.Text12.Focus()
            ' Focus has moved from Text11 to Text12. DoEvents lets the queued validation run, and
            ' 25 feet is outside the 0 to 20 range.
            Application.DoEvents()
            Assert.Contains("Invalid root zone depth value. Should be an numeric value between 0 and 20 (feet).", answers.Texts)
            crops.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ARejectedCoefficientIsNotSaved()
        Dim folder As String = OpenCopyOfSample("climate")
        Dim kbc As String = Path.Combine(folder, "climsample.kbc")
        Dim before As String = File.ReadAllText(kbc)

        Dim reject As Action(Of statecui.frmCropCoef) = Sub(coefficients)
                                                            ' 12 is above the 10.0 limit, so Save shows the
                                                            ' message and writes nothing.
                                                            TypeCoefficient(coefficients, 1, "12")
                                                            coefficients.mnuSave_Click(Nothing, EventArgs.Empty)
                                                            ' Discards the uncommitted text before the form is
                                                            ' closed.
                                                            coefficients.DataGridView1.CancelEdit()
                                                            coefficients.mnuExit_Click(Nothing, EventArgs.Empty)
                                                        End Sub
        Using answers As New MessageBoxAnswerer(), editor As New OnShown(Of statecui.frmCropCoef)(reject)
            Dim crops As statecui.Newcrop = ShowCropsOnCorn()
            crops.Command3.PerformClick()
            crops.Close()
            Assert.Contains("Crop coefficient must be <= 10.0", answers.Texts)
        End Using

        ' The .kbc is unchanged, so the refused value reached no file.
        Assert.Equal(before, File.ReadAllText(kbc))
    End Sub
End Class
