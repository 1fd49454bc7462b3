''' <summary>
''' The scenario file list (.rcu, frmRCU2) and the model control options (.ccu: frmClimControl,
''' frmStrucControl with frmDailyProcessing, frmAdminNo and frmDDD2), driven from the main window
''' as a user opens them. The program shows these forms modally, so each test queues what the user
''' would do in a form for when that form is on screen.
''' </summary>
Public Class ControlOptionsTests

    <Fact>
    Public Sub InputFileListSaveWritesTheChangedRowsAndReopensTheScenario()
        ' The later asserts read files in this folder, so the menus act on the copy of the sample
        ' that OpenCopyOfSample opens as the current scenario.
        Dim main As statecui.initfm = MainForm()
        Dim folder As String = OpenCopyOfSample("climate")
        Dim rcu As String = Path.Combine(folder, "climsample.rcu")
        ' A file that has gone since the open is blanked when the list is loaded.
        File.Delete(Path.Combine(folder, "climsample.vap"))

        ' The program shows these forms modally, so each click inside a Using block returns only
        ' after the queued handler has closed its form. The answerer replies to every message box
        ' that loading the list or reopening the scenario raises.
        Using answers As New MessageBoxAnswerer(), list As New OnShown(Of statecui.frmRCU2)(
            Sub(form)
                ' The row is found by its token cell, not by its index, so the test does not
                ' depend on the order of tokens in climsample.rcu.
                Dim wind As DataGridViewRow = form.dgv_data.Rows.Cast(Of DataGridViewRow)().First(Function(row) CStr(row.Cells("token").Value) = "Wind_Daily")
                form.dgv_data.CurrentCell = wind.Cells("file_name")
                ' Delete acts on the current cell's row, which is why a cell of the Wind_Daily row
                ' is made current first.
                form.DeleteToolStripMenuItem.PerformClick()
                ' Save writes the list while the form is still open. Exit then closes the form,
                ' which lets mnuInputFileList_Click return.
                form.SaveToolStripMenuItem_Click(Nothing, EventArgs.Empty)
                form.mnuExit_Click(Nothing, EventArgs.Empty)
            End Sub)
            main.mnuInputFileList_Click(Nothing, EventArgs.Empty)
        End Using

        Dim written As String = File.ReadAllText(rcu)
        ' The untouched rows stay. The deleted token and the token whose .vap was removed before
        ' the load are both gone.
        Assert.Contains("MaxTemperature_Daily = ", written)
        Assert.DoesNotContain("Wind_Daily", written)
        Assert.DoesNotContain("VaporPressure_Daily", written)
        ' Saving also leaves a copy of the list under the same name with a .backup suffix.
        Assert.True(File.Exists(rcu & ".backup"))
        ' The scenario was opened again from the new list.
        Assert.Equal("", statecui.Dimensions.wndfile)
        Assert.EndsWith("climsample.tmx", statecui.Dimensions.tmxfile)
        Assert.True(main.mnuRun.Enabled)
    End Sub

    <Fact>
    Public Sub ClimateControlSaveWritesTheChangedOptionsToTheCcu()
        Dim main As statecui.initfm = MainForm()
        Dim folder As String = OpenCopyOfSample("climate")
        Dim rcu As String = Path.Combine(folder, "climsample.rcu")
        Dim rcuBefore As String = File.ReadAllText(rcu)
        ' Records the tab count on each opening of frmClimControl, so the two openings can be
        ' compared.
        Dim tabs As New List(Of Integer)

        ' Choosing No in frmScenSave leaves the .rcu as it was; the rcuBefore comparison below
        ' checks this.
        Using record As New OnShown(Of statecui.frmScenSave)(Sub(dialog) dialog.cmdNo.PerformClick()), options As New OnShown(Of statecui.frmClimControl)(
            Sub(form)
                tabs.Add(form.TabStripclim.TabPages.Count)
                form.TabStripclim.SelectedIndex = 1
                ' After the scenario is reopened, checking EffPrecOption2 reads back as iprec = 2,
                ' and it writes the .ccu line that starts with "2 " and holds rn_xco.
                form.EffPrecOption2.Checked = True
                ' After the save, 1991 opens the .ccu line that starts " 1991  1992", and it reads
                ' back as intInpBegYr.
                form.txtInpBegYr.Text = "1991"
                form.mnuSave_Click(Nothing, EventArgs.Empty)
            End Sub)
            main.mnuModelControlOptions_Click(Nothing, EventArgs.Empty)
        End Using
        ' Shown again, the form has its two tabs once more, not four.
        Using New OnShown(Of statecui.frmClimControl)(
            Sub(form)
                tabs.Add(form.TabStripclim.TabPages.Count)
                form.mnuExit_Click(Nothing, EventArgs.Empty)
            End Sub)
            main.mnuModelControlOptions_Click(Nothing, EventArgs.Empty)
        End Using

        ' The first and second openings each show two tabs.
        Assert.Equal({2, 2}, tabs)
        Dim ccu() As String = File.ReadAllLines(Path.Combine(folder, "climsample.ccu"))
        Assert.Contains(ccu, Function(line) line.StartsWith(" 1991  1992"))
        Assert.Contains(ccu, Function(line) line.StartsWith("2 ") AndAlso line.Contains("rn_xco"))
        Assert.Equal(rcuBefore, File.ReadAllText(rcu))
        ' scenario_open reads the saved .ccu back into Dimensions. Its message boxes are answered
        ' so that the call does not wait on a dialog.
        Using New MessageBoxAnswerer()
            main.scenario_open(rcu)
        End Using
        Assert.Equal(2, statecui.Dimensions.iprec)
        Assert.Equal(1991, statecui.Dimensions.intInpBegYr)
    End Sub

    <Fact>
    Public Sub StructureControlSaveWritesTheCcuAndRecordsItInTheScenario()
        Dim main As statecui.initfm = MainForm()
        Dim folder As String = OpenCopyOfSample("structure")
        Dim rcu As String = Path.Combine(folder, "strsample.rcu")
        Dim crops As New List(Of String)

        ' Choosing Yes in frmScenSave records the .ccu in the .rcu. This gives the "# Modified
        ' (updated ccu file name)" first line and the CUControl entry asserted below.
        Using answers As New MessageBoxAnswerer(), record As New OnShown(Of statecui.frmScenSave)(Sub(dialog) dialog.cmdYes.PerformClick()), options As New OnShown(Of statecui.frmStrucControl)(
            Sub(form)
                ' The crop list is read as the form loaded it, before the option is changed and
                ' saved.
                crops.AddRange(form.Combo1.Items.Cast(Of Object)().Select(Function(item) item.ToString()))
                ' After the round trip, checking Option2 reads back as iout1 = 2, and it writes
                ' the .ccu line that starts with "2 " and holds typout.
                form.Option2.Checked = True
                form.mnuSave_Click(Nothing, EventArgs.Empty)
            End Sub)
            main.mnuModelControlOptions_Click(Nothing, EventArgs.Empty)
        End Using

        ' The subirrigation crop lists offer the crops of the Penman-Monteith coefficient file (.kpm).
        Assert.Equal({"", "alfalfa", "corn_grain", "grass_pasture", "spring_grain"}, crops)
        Assert.Contains(File.ReadAllLines(Path.Combine(folder, "strsample.ccu")), Function(line) line.StartsWith("2 ") AndAlso line.Contains("typout"))
        Dim list As String = File.ReadAllText(rcu)
        Assert.StartsWith("# Modified (updated ccu file name)", list)
        Assert.Contains("CUControl = ", list)
        Using New MessageBoxAnswerer()
            main.scenario_open(rcu)
        End Using
        Assert.Equal(2, statecui.Dimensions.iout1)
        ' The test does not touch iclim or ioption in the form, so they keep the sample's values
        ' after the reopen.
        Assert.Equal(1, statecui.Dimensions.iclim)
        Assert.Equal(5, statecui.Dimensions.ioption)
    End Sub

    <Fact>
    Public Sub AStartYearOutsideTheRecordIsRefusedAndNothingIsWritten()
        Dim main As statecui.initfm = MainForm()
        Dim folder As String = OpenCopyOfSample("structure")
        Dim ccu As String = Path.Combine(folder, "strsample.ccu")
        ' The .ccu text before the attempt; a refused save must leave it exactly the same.
        Dim before As String = File.ReadAllText(ccu)

        Using answers As New MessageBoxAnswerer(), options As New OnShown(Of statecui.frmStrucControl)(
            Sub(form)
                ' 1985 lies outside the structure sample's record years, so Save shows the refusal
                ' message and writes nothing.
                form.txtInpBegYr.Text = "1985"
                form.mnuSave_Click(Nothing, EventArgs.Empty)
                ' The box is set back to 1990, a year inside the record, before the form is
                ' closed.
                form.txtInpBegYr.Text = "1990"
                form.mnuExit_Click(Nothing, EventArgs.Empty)
            End Sub)
            main.mnuModelControlOptions_Click(Nothing, EventArgs.Empty)
            Assert.Contains("Analysis period start year must be within the available record years.", answers.Texts)
        End Using

        Assert.Equal(before, File.ReadAllText(ccu))
        ' The refused save also leaves no file named temporar in the folder.
        Assert.False(File.Exists(Path.Combine(folder, "temporar")))
    End Sub

    <Fact>
    Public Sub MonthlyAdministrationNumbersAreSavedFromTheDailyProcessingDialog()
        Dim main As statecui.initfm = MainForm()
        Dim folder As String = OpenCopyOfSample("structure")
        Dim gridTitle As String = ""

        ' Four handlers are queued together because the forms nest: the control options open
        ' frmDailyProcessing, and that dialog opens frmAdminNo. frmScenSave gets No whenever it
        ' appears.
        Using answers As New MessageBoxAnswerer(), options As New OnShown(Of statecui.frmStrucControl)(
            Sub(form)
                ' With optionWatRtYes checked, cmdDailyProcessingSwitch opens frmDailyProcessing.
                ' Its handler runs to the end before PerformClick returns.
                form.optionWatRtYes.Checked = True
                form.cmdDailyProcessingSwitch.PerformClick()
                ' The control options stay open once the administration dialogs have closed.
                Assert.True(form.Visible)
                form.mnuExit_Click(Nothing, EventArgs.Empty)
            End Sub),
              processing As New OnShown(Of statecui.frmDailyProcessing)(
            Sub(form)
                ' Option4 is checked before cmdAdminNo is pressed, in the order a user would
                ' choose them.
                form.Option4.Checked = True
                form.cmdAdminNo.PerformClick()
            End Sub),
              adminNumbers As New OnShown(Of statecui.frmAdminNo)(
            Sub(form)
                gridTitle = form.Label1.Text
                ' Cell (1, 0) is the first value column of the first row. In the .adm, the 1990
                ' line then holds "   12345.50000" in characters 9 to 22, which is Substring(8,
                ' 14).
                form.dgv1(1, 0).Value = 12345.5
                form.mnuSave_Click(Nothing, EventArgs.Empty)
            End Sub),
              record As New OnShown(Of statecui.frmScenSave)(Sub(dialog) dialog.cmdNo.PerformClick())
            main.mnuModelControlOptions_Click(Nothing, EventArgs.Empty)
        End Using

        Assert.Equal("Monthly Administration Data:", gridTitle)
        Dim adm() As String = File.ReadAllLines(Path.Combine(folder, "strsample.adm"))
        Assert.Contains(adm, Function(line) line.StartsWith("1990") AndAlso line.Substring(8, 14) = "   12345.50000")
    End Sub

    <Fact>
    Public Sub DailyDiversionsAreSavedFromTheDailyProcessingDialog()
        Dim main As statecui.initfm = MainForm()
        Dim folder As String = OpenCopyOfSample("structure")

        Using answers As New MessageBoxAnswerer(), options As New OnShown(Of statecui.frmStrucControl)(
            Sub(form)
                form.optionWatRtYes.Checked = True
                form.cmdDailyProcessingSwitch.PerformClick()
                form.mnuExit_Click(Nothing, EventArgs.Empty)
            End Sub),
              processing As New OnShown(Of statecui.frmDailyProcessing)(
            Sub(form)
                ' Option2 with cmdViewDailyDiversions opens frmDDD2. cmdCancel closes the
                ' processing dialog only after frmDDD2 has returned.
                form.Option2.Checked = True
                form.cmdViewDailyDiversions.PerformClick()
                form.cmdCancel.PerformClick()
            End Sub),
              diversions As New OnShown(Of statecui.frmDDD2)(
            Sub(form)
                ' Choosing 0301011 loads that structure's daily rows into the grid edited next.
                form.cboStructure.SelectedItem = "0301011"
                ' Cell (2, 0) is the first row's first daily value. In the January 1990 line for
                ' 0301011 it becomes 7.50, while 0300905 keeps 5.00 in the same place.
                form.dgv_daily_values(2, 0).Value = 7.5F
                form.mnuSave_Click(Nothing, EventArgs.Empty)
                form.mnuExit_Click(Nothing, EventArgs.Empty)
            End Sub)
            main.mnuModelControlOptions_Click(Nothing, EventArgs.Empty)
        End Using

        Dim ddy() As String = File.ReadAllLines(Path.Combine(folder, "strsample.ddy"))
        Assert.Contains(ddy, Function(line) line.StartsWith("1990   1 0301011         7.50    5.00"))
        Assert.Contains(ddy, Function(line) line.StartsWith("1990   1 0300905         5.00    5.00"))
        ' The saved file keeps its header line with the period 1/1990 to 12/1992 and its CFS CYR
        ' tags.
        Assert.Contains("    1/1990  -     12/1992  CFS  CYR", ddy)
    End Sub
End Class
