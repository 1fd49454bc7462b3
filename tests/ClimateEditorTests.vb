Imports System.Reflection

''' <summary>
''' Edit › Climate Station Information (frmClimInfo_Alternative) on copies of the climate sample
''' (and of the structure sample for the daily editors and instrument heights): the station and
''' field data it saves to .cli and .str, the weighting dialog frmClimWts, and the data editors its
''' buttons open, each driven as the program shows it (modal, from the menu).
''' </summary>
Public Class ClimateEditorTests

    ''' <summary>Opens a copy of the climate sample in a folder of the given name and returns the folder.</summary>
    Private Shared Function OpenClimateSample(folderName As String) As String
        ' CopyOfSample's path sits in the folder that holds the copied "climate" folder, so the
        ' new folder becomes that folder's sibling. If it returns X\climate\climsample.rcu, the
        ' parent is X\climate, folder is X\climate\Climate Copy, and the next line moves
        ' X\climate\climate there.
        Dim folder As String = Path.Combine(Path.GetDirectoryName(CopyOfSample("climate")), folderName)
        ' Directory.Move renames the copy before the scenario opens, so the open and every later
        ' save see only the new name and its letter case.
        Directory.Move(Path.Combine(Path.GetDirectoryName(folder), "climate"), folder)
        ' Message boxes raised while the scenario loads are answered by the answerer, so opening
        ' never waits on a dialog with no user present.
        Using New MessageBoxAnswerer()
            ' Opening the .rcu loads the station and field data that Edit › Climate Station
            ' Information later lists.
            MainForm().scenario_open(Path.Combine(folder, "climsample.rcu"))
        End Using
        Return folder
    End Function

    ''' <summary>
    ''' Opens Edit › Climate Station Information, selects the row of the given station or field as a
    ''' click does, and runs the action on the form while it is shown. Message boxes are answered
    ''' No, which also lets the form close without saving when the action exits it.
    ''' </summary>
    Private Shared Function OnStationForm(id As String, act As Action(Of statecui.frmClimInfo_Alternative)) As List(Of String)
        ' Both handlers are created before the menu click, because the station form is shown
        ' modally and the click does not return until that form has closed.
        Using answers As New MessageBoxAnswerer(DialogResult.No), shown As New OnShown(Of statecui.frmClimInfo_Alternative)(
                Sub(stations)
                    SelectRow(stations, id)
                    act(stations)
                    ' If the action already closed the form, for example by saving or exiting, the
                    ' form is no longer visible and the second exit is skipped.
                    If stations.Visible Then stations.mnuExit.PerformClick()
                End Sub)
            ' This click returns only after the form has closed, so by then the action has run and
            ' its file writes are done.
            MainForm().mnuClimStaInfo.PerformClick()
            ' Check is called after the form has gone, so it covers the whole time the form was
            ' shown.
            shown.Check()
            ' The texts are read while the answerer is still in scope and are returned so tests
            ' can assert on which messages appeared.
            Return answers.Texts
        End Using
    End Function

    ''' <summary>
    ''' Rows are matched on their second column, as shown in the list, not on their position.
    ''' </summary>
    Private Shared Sub SelectRow(stations As statecui.frmClimInfo_Alternative, id As String)
        ' The id is compared after trimming, so padded ids still match. First throws if no row
        ' carries the id, which fails the test at this point.
        stations.ListView1.Items.Cast(Of ListViewItem)().First(Function(row) row.SubItems(1).Text.Trim() = id).Selected = True
        ' Setting Selected raises no Click event. Control.OnClick is protected, so it is invoked
        ' through reflection on the ListView to run the form's click handling with the row already
        ' selected.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(stations.ListView1, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Clicks one of the station form's buttons for the given station and runs the action on the
    ''' editor it opens; the editor is then saved with File › Save and closed with File › Exit.
    ''' </summary>
    Private Shared Sub EditAndSave(Of T As Form)(id As String, button As Func(Of statecui.frmClimInfo_Alternative, Button), edit As Action(Of T))
        ' The editor's handler is registered before the station form opens, because the editor is
        ' opened from a button on that modal form and nothing after the click runs until both have
        ' closed.
        Using editor As New OnShown(Of T)(Sub(form)
                                              edit(form)
                                              ' Save comes before Exit so the edits reach the file
                                              ' before the editor closes.
                                              MenuItem(form, "mnuSave").PerformClick()
                                              MenuItem(form, "mnuExit").PerformClick()
                                          End Sub)
            ' Only the button click happens on the station form; OnStationForm then exits it with
            ' its own No answers, so the editor runs inside that scope.
            OnStationForm(id, Sub(stations) button(stations).PerformClick())
            ' Check runs after OnStationForm has returned, so the editor has been opened, saved
            ' and exited by then.
            editor.Check()
        End Using
    End Sub

    ''' <summary>The value of the n-th 8-character field (1-based) from the given column.</summary>
    Private Shared Function Field(line As String, first As Integer, n As Integer) As Single
        ' Mid is 1-based. For first 18 and n 7, the start is 18 + 8 × 6 = 66, so columns 66 to 73
        ' are parsed.
        Return Single.Parse(Mid(line, first + 8 * (n - 1), 8))
    End Function

    <Fact>
    Public Sub AStationsValuesSavedRewriteTheCliFileUnderItsOwnHeader()
        ' A folder name with capitals: the save keeps the letter case of the scenario's path.
        Dim folder As String = OpenClimateSample(folderName:="Climate Copy")
        ' The comment header is captured before the edit so the rewritten file can be compared
        ' against it.
        Dim cli As String = Path.Combine(folder, "climsample.cli")
        ' Header lines are those that begin with "#"; TakeWhile stops at the first record line.
        Dim header As String() = File.ReadAllLines(cli).TakeWhile(Function(line) line.StartsWith("#")).ToArray()

        ' Station 3005 is selected, and the county is changed and saved while the form is shown;
        ' the form is then exited by OnStationForm.
        OnStationForm("3005", Sub(stations)
                                  stations.txtCounty.Text = "LARIMER CO"
                                  stations.mnuSave.PerformClick()
                              End Sub)

        Dim lines As String() = File.ReadAllLines(cli)
        ' The saved file must begin with the same header lines, unchanged and in the same order.
        Assert.Equal(header, lines.Take(header.Length))
        ' The county is read from columns 30 to 49 of the station's record.
        Assert.Equal("LARIMER CO", Mid(Record(cli, "3005 "), 30, 20).Trim())
        ' Four record lines remain, so the save rewrote the station in place without adding or
        ' dropping records.
        Assert.Equal(4, lines.Count(Function(line) Not line.StartsWith("#")))
    End Sub

    <Fact>
    Public Sub AStationsInstrumentHeightsFollowItsNameInTheCliFile()
        ' The structure sample is used because its stations carry instrument heights.
        Dim folder As String = OpenCopyOfSample("structure")
        Dim shown As String = Nothing

        OnStationForm("3553", Sub(stations)
                                  ' The first height is read before anything is edited, so it
                                  ' shows what the form loaded from the file.
                                  shown = stations.txtInstrHt1.Text
                                  stations.txtInstrHt2.Text = "9.84"
                                  stations.mnuSave.PerformClick()
                              End Sub)

        ' The loaded value, 4.92, confirms the form read the first height from the file.
        Assert.Equal("4.92", shown)
        Dim line As String = Record(Path.Combine(folder, "strsample.cli"), "3553 ")
        ' The name fills columns 60 to 83, and the heights follow directly after it.
        Assert.Equal("GREELEY UNC", Mid(line, 60, 24).Trim())
        ' The two heights are six-character fields at columns 84 to 95, right-aligned: "  4.92"
        ' and then "  9.84".
        Assert.Equal("  4.92  9.84", Mid(line, 84, 12))
    End Sub

    <Fact>
    Public Sub SaveAsWritesAFieldToANewStrFileThatTheRcuThenNames()
        Dim folder As String = OpenCopyOfSample("climate")
        Dim newFile As String = Path.Combine(folder, "fields.str")

        ' The scenario-save question comes up during Save As, inside the station form's session.
        ' Its handler is therefore created outside OnStationForm, and Yes is chosen.
        Using New OnShown(Of statecui.frmScenSave)(Sub(question) question.cmdYes.PerformClick())
            OnStationForm("FLD001", Sub(stations)
                                        stations.txtLatitude.Text = "40.55"
                                        ' The answerer supplies the new path to the form's save
                                        ' dialog for the duration of the Save As click.
                                        Using New FileDialogAnswerer(stations.CommonDialog1Save, newFile)
                                            stations.mnuSaveAs.PerformClick()
                                        End Using
                                    End Sub)
        End Using

        ' The new .str file must start with the header of the scenario's existing .str file.
        Dim header As String() = File.ReadAllLines(Path.Combine(folder, "climsample.str")).TakeWhile(Function(line) line.StartsWith("#")).ToArray()
        Dim lines As String() = File.ReadAllLines(newFile)
        Assert.Equal(header, lines.Take(header.Length))
        ' The latitude of field FLD001 is read from columns 13 to 18.
        Assert.Equal("40.55", Mid(Record(newFile, "FLD001"), 13, 6).Trim())
        ' Field records carry a station count in columns 84 to 87. Counting lines with that column
        ' filled shows that all four field records were written, not only the edited one.
        Assert.Equal(4, lines.Count(Function(line) Mid(line, 84, 4).Trim() <> "" AndAlso Not line.StartsWith("#")))
        Dim rcu As String() = File.ReadAllLines(Path.Combine(folder, "climsample.rcu"))
        ' The Structure line of the .rcu must now end with the new file name, following the Yes
        ' given to the question.
        Assert.EndsWith("fields.str", rcu.Single(Function(line) line.StartsWith("Structure")))
    End Sub

    <Fact>
    Public Sub AFieldsWeightsSavedInTheWeightingDialogRewriteTheStrFile()
        Dim folder As String = OpenCopyOfSample("climate")

        ' The weighting dialog's save handler is called directly, with the two temperature weights
        ' set first.
        Using New OnShown(Of statecui.frmClimWts)(Sub(weights)
                                                     weights.txtTmpWt1.Text = "0.60"
                                                     weights.txtTmpWt2.Text = "0.40"
                                                     weights.mnuSave_Click(Nothing, EventArgs.Empty)
                                                 End Sub)
            ' The weighting dialog is opened from FLD001's row.
            Dim texts As List(Of String) = OnStationForm("FLD001", Sub(stations) stations.EditWeightedStationButton.PerformClick())
            ' No message box may appear on this path.
            Assert.Empty(texts)
        End Using

        Dim lines As String() = File.ReadAllLines(Path.Combine(folder, "climsample.str"))
        Dim fieldAt As Integer = Array.FindIndex(lines, Function(line) line.StartsWith("FLD001"))
        ' The count column of the field record now reads 2, and two station lines follow it.
        Assert.Equal("2", Mid(lines(fieldAt), 84, 4).Trim())
        ' Each station line starts with the station id and then the temperature weight typed for
        ' it. The line order follows txtTmpWt1 and then txtTmpWt2.
        Assert.Equal({"3005", "0.60", "0.50"}, lines(fieldAt + 1).Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Take(3))
        Assert.Equal({"3553", "0.40", "0.50"}, lines(fieldAt + 2).Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Take(3))
    End Sub

    <Fact>
    Public Sub AnAddedFieldLocationIsWrittenToTheStrAndCdsFilesAndListedOnReopening()
        Dim folder As String = OpenCopyOfSample("climate")

        ' Two dialogs open in turn from one click: the weighting dialog names the new field, and
        ' the crop editor is exited without a save.
        Using weights As New OnShown(Of statecui.frmClimWts)(Sub(dialog)
                                                                 dialog.txtID.Text = "FLD002"
                                                                 dialog.txtName.Text = "NEW TEST FIELD"
                                                                 dialog.mnuSave_Click(Nothing, EventArgs.Empty)
                                                             End Sub),
              crops As New OnShown(Of statecui.frmCDS2)(Sub(editor) editor.mnuExit_Click(Nothing, EventArgs.Empty))
            Dim texts As List(Of String) = OnStationForm("3005", Sub(stations)
                                                                     ' The list leaves the button free, whatever the form's font scaled.
                                                                     Assert.True(stations.ListView1.Bottom < stations.Frame3.Top)
                                                                     stations.AddWeightedStationButton.PerformClick()
                                                                 End Sub)
            ' Adding the field reports itself through a message box that begins with this note.
            Assert.Contains(texts, Function(text) text.StartsWith("Note: The new field has been added"))
            ' Check is called after the station form has closed, since the crop editor opens from
            ' within that session.
            crops.Check()
        End Using

        Dim str As String() = File.ReadAllLines(Path.Combine(folder, "climsample.str"))
        Dim fieldAt As Integer = Array.FindIndex(str, Function(line) line.StartsWith("FLD002"))
        ' The new field record carries its name in columns 60 to 83, the same columns as a station
        ' name.
        Assert.Equal("NEW TEST FIELD", Mid(str(fieldAt), 60, 24).Trim())
        ' The first weighting line under the new field is station 3005, the row selected when the
        ' field was added.
        Assert.StartsWith("3005", str(fieldAt + 1))
        Dim cds As String() = File.ReadAllLines(Path.Combine(folder, "climsample.cds"))
        ' Crop records have the id in columns 6 to 17 and the year in the first four columns. The
        ' new field must get one record for each year: 1990, 1991 and 1992.
        Assert.Equal({"1990", "1991", "1992"}, cds.Where(Function(line) Mid(line, 6, 12).Trim() = "FLD002").Select(Function(line) Left(line, 4)))

        Using New MessageBoxAnswerer()
            ' The scenario is reopened so the counts below come from the files just written, not
            ' from memory.
            MainForm().scenario_open(Path.Combine(folder, "climsample.rcu"))
        End Using
        ' Five structures are counted: the four field records of the sample and the one added.
        Assert.Equal(5, statecui.Dimensions.NumStr)
        Dim listed As Boolean = False
        ' The new field must be listed and selectable after the reopen, with its saved name.
        OnStationForm("FLD002", Sub(stations) listed = (stations.lblName.Text = "NEW TEST FIELD"))
        Assert.True(listed)
    End Sub

    <Fact>
    Public Sub AFieldAddedWithSaveAsGoesToNewStrAndCdsFilesThatTheRcuNames()
        Dim folder As String = OpenCopyOfSample("climate")
        Dim newStr As String = Path.Combine(folder, "fields.str")

        Using weights As New OnShown(Of statecui.frmClimWts)(Sub(dialog)
                                                                 dialog.txtID.Text = "FLD002"
                                                                 dialog.txtName.Text = "NEW TEST FIELD"
                                                                 ' Save As is chosen in the weighting dialog, so the
                                                                 ' field goes to new files instead of the scenario's
                                                                 ' own.
                                                                 dialog.mnuSaveAs_Click(Nothing, EventArgs.Empty)
                                                             End Sub),
              record As New OnShown(Of statecui.frmScenSave)(Sub(question) question.cmdNo.PerformClick()),
              crops As New OnShown(Of statecui.frmCDS2)(Sub(editor) editor.mnuExit_Click(Nothing, EventArgs.Empty))
            ' The answerer is kept in scope across the add-field click, since the save dialog
            ' opens during it.
            OnStationForm("3005", Sub(stations)
                                      Using New FileDialogAnswerer(stations.CommonDialog1Save, newStr)
                                          stations.AddWeightedStationButton.PerformClick()
                                      End Using
                                  End Sub)
        End Using

        ' In the new file, the line after the FLD002 record is its first weighting line, for
        ' station 3005.
        Assert.StartsWith("3005", File.ReadAllLines(newStr).SkipWhile(Function(line) Not line.StartsWith("FLD002")).ElementAt(1))
        Dim cds As String() = File.ReadAllLines(Path.Combine(folder, "fields.cds"))
        ' The crop file is written next to the new .str file under the same base name, with three
        ' records for FLD002, one for each year.
        Assert.Equal(3, cds.Count(Function(line) Mid(line, 6, 12).Trim() = "FLD002"))
        Dim rcu As String() = File.ReadAllLines(Path.Combine(folder, "climsample.rcu"))
        ' The .rcu names both new files, even though No was chosen at the scenario question.
        Assert.EndsWith("fields.str", rcu.Single(Function(line) line.StartsWith("Structure")))
        Assert.EndsWith("fields.cds", rcu.Single(Function(line) line.StartsWith("CropDistribution_Yearly")))
        ' The CUControl entry must survive the rewrite of the .rcu.
        Assert.Contains(rcu, Function(line) line.StartsWith("CUControl"))
    End Sub

    <Fact>
    Public Sub AMonthlyTemperatureSavedIsReadBackFromTheTmpFile()
        Dim folder As String = OpenCopyOfSample("climate")
        Dim tmp As String = Path.Combine(folder, "climsample.tmp")
        Dim before As String = File.ReadAllText(tmp)

        ' A value typed and left in edit mode when the editor is exited is dropped without a word.
        Using New OnShown(Of statecui.frmTemp2)(Sub(editor)
                                                    ' The editor is exited while the cell is still in
                                                    ' edit mode, without a save.
                                                    Dim grid As DataGridView = editor.dgv_monthly_values
                                                    grid.CurrentCell = grid.Item("month2", 1)
                                                    grid.BeginEdit(True)
                                                    grid.EditingControl.Text = "99.9"
                                                    MenuItem(editor, "mnuExit").PerformClick()
                                                End Sub)
            ' Neither the invalid-entry warning nor the unsaved-changes warning may appear.
            Dim texts As List(Of String) = OnStationForm("3005", Sub(stations) stations.ViewMonthlyTempButton.PerformClick())
            Assert.DoesNotContain(texts, Function(text) text.StartsWith("Invalid cell entry") OrElse text.StartsWith("Some values have been changed"))
        End Using
        ' The file must be byte-for-byte unchanged after that exit.
        Assert.Equal(before, File.ReadAllText(tmp))

        ' The editor opened again saves; the value is typed and left in edit mode, as a user does
        ' before choosing File › Save.
        EditAndSave(Of statecui.frmTemp2)("3005", Function(stations) stations.ViewMonthlyTempButton,
                                          Sub(editor)
                                              Dim grid As DataGridView = editor.dgv_monthly_values
                                              ' Row 0 is 1990 and month1 is January, so the value
                                              ' lands in the first field of the 1990 record.
                                              grid.CurrentCell = grid.Item("month1", 0)
                                              grid.BeginEdit(True)
                                              grid.EditingControl.Text = "30.5"
                                          End Sub)

        ' The first field of the record starts at column 18: columns 18 to 25.
        Assert.Equal(30.5F, Field(Record(tmp, "1990 3005 "), 18, 1))

        ' A year without a record for the station opens with its months empty and its average missing.
        File.WriteAllLines(tmp, File.ReadAllLines(tmp).Where(Function(line) Not line.StartsWith("1991 3005 ")))
        Dim average1991 As Object = Nothing
        Using New OnShown(Of statecui.frmTemp2)(Sub(editor)
                                                    ' Row 1 is 1991, the year just removed from the
                                                    ' file.
                                                    average1991 = editor.dgv_monthly_values.Item("average", 1).Value
                                                    MenuItem(editor, "mnuExit").PerformClick()
                                                End Sub)
            OnStationForm("3005", Sub(stations) stations.ViewMonthlyTempButton.PerformClick())
        End Using
        ' -999 is the value the editor shows as the average for a year with no data.
        Assert.Equal(-999.0F, CSng(average1991))
    End Sub

    <Fact>
    Public Sub AMonthlyPrecipitationSavedIsReadBackFromThePptFile()
        Dim folder As String = OpenCopyOfSample("climate")

        EditAndSave(Of statecui.frmPrecip2)("3553", Function(stations) stations.ViewMonthlyPrecipButton,
                                            Sub(editor) GridTable(editor, "dgv_monthly_values").Rows(1)("month7") = 2.75F)

        ' July is the seventh field: columns 66 to 73 of the 1991 record.
        Assert.Equal(2.75F, Field(Record(Path.Combine(folder, "climsample.ppt"), "1991 3553 "), 18, 7))
    End Sub

    <Fact>
    Public Sub AFrostDateSavedIsReadBackFromTheFdFile()
        Dim folder As String = OpenCopyOfSample("climate")

        EditAndSave(Of statecui.frmFrost2)("3005", Function(stations) stations.ViewAnnualFrostDateButton,
                                           Sub(editor) GridTable(editor, "dgv_monthly_values").Rows(0)("first_fall_32") = #10/21/1990#)

        ' The first fall 32-degree date is read from columns 34 to 41 as month/day.
        Assert.Equal("10/21", Mid(Record(Path.Combine(folder, "climsample.fd"), "1990 3005 "), 34, 8).Trim())
    End Sub

    <Fact>
    Public Sub ACropFractionSavedIsReadBackFromTheCdsFile()
        Dim folder As String = OpenCopyOfSample("climate")

        EditAndSave(Of statecui.frmCDS2)("3005", Function(stations) stations.EditCropTypesButton,
                                         Sub(editor)
                                             Dim crops As DataTable = GridTable(editor, "dgv_crop_acreages")
                                             ' Each crop row is found by a LIKE pattern on its
                                             ' name. Single fails if the pattern matches more or
                                             ' fewer than one row.
                                             crops.Select("crop_name LIKE 'ALFALFA*'").Single()("1991") = 0.25F
                                             crops.Select("crop_name LIKE 'GRASS_PASTURE*'").Single()("1991") = 0.25F
                                         End Sub)

        Dim cds As String() = File.ReadAllLines(Path.Combine(folder, "climsample.cds"))
        Dim stationAt As Integer = Array.FindIndex(cds, Function(line) line.StartsWith("1991 3005 "))
        ' A station record is followed by indented crop lines, and TakeWhile stops at the next
        ' line that does not start with a space.
        Dim alfalfa As String = cds.Skip(stationAt + 1).TakeWhile(Function(line) line.StartsWith(" ")).Single(Function(line) line.Contains("ALFALFA"))
        ' A crop's fraction sits in columns 36 to 45 of its line.
        Assert.Equal(0.25F, Single.Parse(Mid(alfalfa, 36, 10)))
    End Sub

    <Fact>
    Public Sub ADailyMaximumTemperatureSavedIsReadBackFromTheTmxFile()
        Dim folder As String = OpenCopyOfSample("structure")

        EditAndSave(Of statecui.frmTMX2)("3005", Function(stations) stations.ViewDailyMaxTempButton,
                                         Sub(editor) GridTable(editor, "dgv_daily_values").Rows(0)("day2") = 51.5F)

        ' Daily records are keyed by year, month and station. The days begin at column 22, so day
        ' 2 is columns 30 to 37.
        Assert.Equal(51.5F, Field(Record(Path.Combine(folder, "strsample.tmx"), "1990   1 3005 "), 22, 2))
    End Sub

    <Fact>
    Public Sub ADailyMinimumTemperatureSavedIsReadBackFromTheTmnFile()
        Dim folder As String = OpenCopyOfSample("structure")

        EditAndSave(Of statecui.frmTMN2)("3553", Function(stations) stations.ViewDailyMinTempButton,
                                         Sub(editor) GridTable(editor, "dgv_daily_values").Rows(13)("day3") = 12.5F)

        ' Day 3 is the third field from column 22: columns 38 to 45.
        Assert.Equal(12.5F, Field(Record(Path.Combine(folder, "strsample.tmn"), "1991   2 3553 "), 22, 3))
    End Sub

    <Fact>
    Public Sub ADailyPrecipitationSavedIsReadBackFromThePdyFile()
        Dim folder As String = OpenCopyOfSample("structure")

        EditAndSave(Of statecui.frmPDY2)("3005", Function(stations) stations.ViewDailyPrecipButton,
                                         Sub(editor) GridTable(editor, "dgv_daily_values").Rows(5)("day10") = 0.42F)

        ' Row 5 is June 1990, and day 10 is columns 94 to 101.
        Assert.Equal(0.42F, Field(Record(Path.Combine(folder, "strsample.pdy"), "1990   6 3005 "), 22, 10))
    End Sub

    <Fact>
    Public Sub ADailyWindSpeedSavedIsReadBackFromTheWndFile()
        Dim folder As String = OpenCopyOfSample("structure")

        EditAndSave(Of statecui.frmWND2)("5116", Function(stations) stations.ViewDailyWindSpeedButton,
                                         Sub(editor) GridTable(editor, "dgv_daily_values").Rows(0)("day1") = 333.0F)

        ' Day 1 of the record is columns 22 to 29.
        Assert.Equal(333.0F, Field(Record(Path.Combine(folder, "strsample.wnd"), "1990   1 5116 "), 22, 1))
    End Sub

    <Fact>
    Public Sub ADailySolarRadiationSavedIsReadBackFromTheSolFile()
        Dim folder As String = OpenCopyOfSample("structure")

        EditAndSave(Of statecui.frmSOL2)("3005", Function(stations) stations.ViewDailySolarRadButton,
                                         Sub(editor) GridTable(editor, "dgv_daily_values").Rows(6)("day15") = 600.0F)

        ' Row 6 is July 1990, and day 15 is columns 134 to 141.
        Assert.Equal(600.0F, Field(Record(Path.Combine(folder, "strsample.sol"), "1990   7 3005 "), 22, 15))
    End Sub

    <Fact>
    Public Sub ADailyVaporPressureSavedIsReadBackFromTheVapFile()
        Dim folder As String = OpenCopyOfSample("structure")

        EditAndSave(Of statecui.frmVAP2)("3005", Function(stations) stations.ViewDailyVaporPressButton,
                                         Sub(editor) GridTable(editor, "dgv_daily_values").Rows(0)("day4") = 0.5F)

        ' Day 4 of January 1990 is columns 46 to 53.
        Assert.Equal(0.5F, Field(Record(Path.Combine(folder, "strsample.vap"), "1990   1 3005 "), 22, 4))
    End Sub

    <Fact>
    Public Sub SaveAsWritesANewFileAndRecordsItInTheScenariosRcu()
        Dim folder As String = OpenCopyOfSample("climate")
        Dim newFile As String = Path.Combine(folder, "edited.tmp")

        Using New OnShown(Of statecui.frmTemp2)(Sub(editor)
                                                    ' Row 2 is 1992 and month12 is December.
                                                    GridTable(editor, "dgv_monthly_values").Rows(2)("month12") = 20.25F
                                                    ' The answerer supplies the new path to the editor's
                                                    ' own save dialog, not to the station form's.
                                                    Using New FileDialogAnswerer(editor.SaveFileDialog1, newFile)
                                                        MenuItem(editor, "SaveAsToolStripMenuItem").PerformClick()
                                                    End Using
                                                    ' The editor is exited after Save As, once the new
                                                    ' file has been written.
                                                    MenuItem(editor, "mnuExit").PerformClick()
                                                End Sub)
            OnStationForm("3005", Sub(stations) stations.ViewMonthlyTempButton.PerformClick())
        End Using

        ' December is the twelfth field: columns 106 to 113 of the 1992 record in the new file.
        Assert.Equal(20.25F, Field(Record(newFile, "1992 3005 "), 18, 12))
        Dim rcu As String() = File.ReadAllLines(Path.Combine(folder, "climsample.rcu"))
        ' The monthly temperature entry of the .rcu now names the new file.
        Assert.EndsWith("edited.tmp", rcu.Single(Function(line) line.StartsWith("MeanTemperature_Monthly")))
        Using New MessageBoxAnswerer()
            MainForm().scenario_open(Path.Combine(folder, "climsample.rcu"))
        End Using
        ' After the reopen, the loaded scenario uses the new temperature file.
        Assert.EndsWith("edited.tmp", statecui.Dimensions.tmpfile)
    End Sub

    <Fact>
    Public Sub CopiedCellsArePastedThroughTheClipboard()
        Dim folder As String = OpenCopyOfSample("climate")

        EditAndSave(Of statecui.frmTemp2)("3005", Function(stations) stations.ViewMonthlyTempButton,
                                          Sub(editor)
                                              Dim grid As DataGridView = editor.dgv_monthly_values
                                              grid.ClearSelection()
                                              ' Two adjacent cells of row 0 (1990) are selected,
                                              ' in grid columns 1 and 2.
                                              grid.Item(1, 0).Selected = True
                                              grid.Item(2, 0).Selected = True
                                              MenuItem(editor, "_mnuCopyVisible_1").PerformClick()
                                              grid.ClearSelection()
                                              ' The paste starts at column 1 of row 2 (1992), so
                                              ' the copied cells fill the same two columns there.
                                              grid.CurrentCell = grid.Item(1, 2)
                                              MenuItem(editor, "PasteToolStripMenuItem1").PerformClick()
                                          End Sub)

        Dim jan1990 As String = Record(Path.Combine(folder, "climsample.tmp"), "1990 3005 ")
        Dim jan1992 As String = Record(Path.Combine(folder, "climsample.tmp"), "1992 3005 ")
        ' Columns 18 to 33 hold the first two monthly fields. Equal text shows that grid columns 1
        ' and 2 carried those months over unchanged.
        Assert.Equal(Mid(jan1990, 18, 16), Mid(jan1992, 18, 16))
    End Sub

    <Fact>
    Public Sub ANonNumericTemperatureIsRejectedWithItsMessage()
        Dim folder As String = OpenCopyOfSample("climate")
        Dim tmp As String = Path.Combine(folder, "climsample.tmp")
        Dim before As String = File.ReadAllText(tmp)

        Dim texts As List(Of String) = Nothing
        Using New OnShown(Of statecui.frmTemp2)(Sub(editor)
                                                    Dim grid As DataGridView = editor.dgv_monthly_values
                                                    ' Column 3 of row 1 is a 1991 cell that gets
                                                    ' non-numeric text.
                                                    grid.CurrentCell = grid.Item(3, 1)
                                                    grid.BeginEdit(True)
                                                    grid.EditingControl.Text = "warm"
                                                    ' Save is tried while the invalid text is still in
                                                    ' edit mode, so the check meets it before anything
                                                    ' is written.
                                                    MenuItem(editor, "mnuSave").PerformClick()
                                                    MenuItem(editor, "mnuExit").PerformClick()
                                                End Sub)
            texts = OnStationForm("3005", Sub(stations) stations.ViewMonthlyTempButton.PerformClick())
        End Using

        ' The warning's exact wording is asserted, spacing included.
        Assert.Contains("Invalid cell entry.  Temperature must be a number.  Please enter a number or press 'Esc' to undo cell edits.", texts)
        ' The rejected entry must leave the file untouched, even though Save was chosen.
        Assert.Equal(before, File.ReadAllText(tmp))
    End Sub

    <Fact>
    Public Sub InputFileInfoNamesTheStationAndStructureFiles()
        OpenCopyOfSample("climate")
        Dim shown As String = Nothing

        OnStationForm("3005", Sub(stations)
                                  stations.mnuInputFileInfo.PerformClick()
                                  ' The info form is found among the open forms while the action
                                  ' is still running, so it is shown without blocking. Single
                                  ' fails unless exactly one is open.
                                  Dim info As statecui.frmInputFileInfo = Application.OpenForms.OfType(Of statecui.frmInputFileInfo)().Single()
                                  shown = info.Label2.Text
                                  ' Command1 is clicked before the action returns, so the info
                                  ' form is handled before the station form is exited.
                                  info.Command1.PerformClick()
                              End Sub)

        ' The label must name both the station file and the structure file of the scenario.
        Assert.Contains("climsample.cli", shown)
        Assert.Contains("climsample.str", shown)
    End Sub
End Class
