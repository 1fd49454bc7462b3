Imports System.Reflection

''' <summary>
''' Edit › Structure Information (frmStrucInfo) on copies of the structure sample: the structure
''' values it saves to .str, and the editors its buttons open (historic diversions and pumping,
''' crop acreage, efficiencies, irrigation method and pumping, climate weights), each driven as the
''' program shows it (modal, from the menu) and read back from the file it writes.
''' </summary>
Public Class StructureEditorTests

    ''' <summary>
    ''' Opens Edit › Structure Information, selects the structure's row as a click does and runs the
    ''' action on the form while it is shown; message boxes are answered No. Returns their texts.
    ''' </summary>
    Private Shared Function OnStructureForm(id As String, act As Action(Of statecui.frmStrucInfo)) As List(Of String)
        ' Both answerers are set up before the menu click because Edit › Structure Information
        ' shows its form modally. PerformClick at 115 returns only after the form has closed, so
        ' all work must happen in the OnShown callback. Every message box raised meanwhile,
        ' including those from nested editors, is answered No and recorded.
        Using answers As New MessageBoxAnswerer(DialogResult.No), shown As New OnShown(Of statecui.frmStrucInfo)(
                Sub(structures)
                    ' Clearing first leaves exactly one selected row, the one whose second column
                    ' matches the ID. First throws when no row matches.
                    structures.ListView2.SelectedItems.Clear()
                    structures.ListView2.Items.Cast(Of ListViewItem)().First(Function(row) row.SubItems(1).Text.Trim() = id).Selected = True
                    ' Setting Selected does not raise Click, and Control.OnClick is protected, so
                    ' it is invoked by reflection to make the form load the structure the way a
                    ' user's click would.
                    GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(structures.ListView2, {EventArgs.Empty})
                    act(structures)
                    ' The action may already have closed the form, so File › Exit is clicked only
                    ' while it is still visible. This ends the modal loop so the menu click can
                    ' return.
                    If structures.Visible Then structures.mnuExit.PerformClick()
                End Sub)
            MainForm().mnuStrucInfo.PerformClick()
            shown.Check()
            ' The texts are returned in the order the boxes appeared, so callers can compare the
            ' whole list.
            Return answers.Texts
        End Using
    End Function

    ''' <summary>
    ''' Clicks one of the structure form's buttons for the given structure and runs the action on
    ''' the editor it opens; the editor is then saved with File › Save and closed with File › Exit.
    ''' </summary>
    Private Shared Sub EditAndSave(Of T As Form)(id As String, button As Func(Of statecui.frmStrucInfo, Button), edit As Action(Of T))
        ' The editor's callback is registered before the structure form opens because the button
        ' opens the editor modally from inside the structure form's callback. Save comes before
        ' Exit so the edit reaches the file before the editor closes.
        Using editor As New OnShown(Of T)(Sub(form)
                                              edit(form)
                                              MenuItem(form, "mnuSave").PerformClick()
                                              MenuItem(form, "mnuExit").PerformClick()
                                          End Sub)
            OnStructureForm(id, Sub(structures) button(structures).PerformClick())
        End Using
    End Sub

    ''' <summary>The climate station lines that follow a structure's record in a .str file.</summary>
    Private Shared Function WeightLines(str As String, id As String) As String()()
        ' A prefix match on the ID finds the structure's record line; comment lines begin with
        ' "#", so they never match a numeric ID. If the ID is absent, the index is -1 and the next
        ' line throws, which fails the test.
        Dim lines As String() = File.ReadAllLines(str)
        Dim at As Integer = Array.FindIndex(lines, Function(line) line.StartsWith(id))
        ' The station count is the 4-character field in columns 84–87 of the record. For example,
        ' a count of 3 returns the three lines after the record, such as {"3005", "0.40", "0.50"},
        ' {"3553", …} and {"5116", …}.
        Dim count As Integer = CInt(Mid(lines(at), 84, 4))
        Return lines.Skip(at + 1).Take(count).Select(Function(line) line.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)).ToArray()
    End Function

    <Fact>
    Public Sub AStructuresValuesSavedRewriteTheStrFile()
        Dim folder As String = OpenCopyOfSample("structure")
        Dim str As String = Path.Combine(folder, "strsample.str")
        ' The leading comment block is captured so the test can check after the save that the
        ' rewrite kept it.
        Dim header As String() = File.ReadAllLines(str).TakeWhile(Function(line) line.StartsWith("#")).ToArray()
        Dim before As String = File.ReadAllText(str)

        Dim texts As List(Of String) = OnStructureForm("0301011", Sub(structures)
                                                                     ' An elevation too wide for its 9 columns is refused and not saved.
                                                                     structures.txtElevation.Text = "1234567"
                                                                     ' This save must be refused, so the file is compared
                                                                     ' byte for byte with the text read before any edit.
                                                                     structures.mnuSave.PerformClick()
                                                                     Assert.Equal(before, File.ReadAllText(str))
                                                                     structures.txtElevation.Text = "4950"
                                                                     structures.mnuSave.PerformClick()
                                                                 End Sub)
        ' Exactly one message box appears during the whole session, from the refused elevation.
        ' The second save, with 4950, raises none.
        Assert.Equal({"Elevation must be a number between -100 and 12000."}, texts)

        ' Columns 19–27 hold the 9-column elevation, written with two decimals, so 4950 becomes
        ' "4950.00".
        Assert.Equal("4950.00", Mid(Record(str, "0301011"), 19, 9).Trim())
        Dim comments As String() = File.ReadAllLines(str).Where(Function(line) line.StartsWith("#")).ToArray()
        ' The original header must be the last block of comment lines. Any comment lines the save
        ' adds may only come before it.
        Assert.Equal(header, comments.Skip(comments.Length - header.Length))
        ' Saving the structure's values leaves its climate station lines in place: the first is
        ' still station 3005 with weight 0.60.
        Assert.Equal({"3005", "0.60"}, WeightLines(str, "0301011")(0).Take(2))
    End Sub

    <Fact>
    Public Sub SaveAsWritesANewStrFileThatTheRcuNamesOnReopening()
        Dim folder As String = OpenCopyOfSample("structure")
        Dim newFile As String = Path.Combine(folder, "structures.str")

        ' The scenario-save question that follows Save As is answered Yes. The test relies on this
        ' to make the .rcu name the new file, which is checked at 182.
        Using New OnShown(Of statecui.frmScenSave)(Sub(question) question.cmdYes.PerformClick())
            OnStructureForm("0305004", Sub(structures)
                                           structures.txtSMCap.Text = "0.1800"
                                           ' The answerer supplies the new path only for this Save
                                           ' As click, through the form's CommonDialog1Save
                                           ' dialog.
                                           Using New FileDialogAnswerer(structures.CommonDialog1Save, newFile)
                                               structures.mnuSaveAs.PerformClick()
                                           End Using
                                       End Sub)
        End Using

        ' The 8-column field starting at column 88 holds the txtSMCap value in the new file.
        Assert.Equal("0.1800", Mid(Record(newFile, "0305004"), 88, 8).Trim())
        Dim rcu As String() = File.ReadAllLines(Path.Combine(folder, "strsample.rcu"))
        ' Single also fails if the .rcu has no Structure line, or more than one.
        Assert.EndsWith("structures.str", rcu.Single(Function(line) line.StartsWith("Structure")))
        Using New MessageBoxAnswerer()
            ' Reopening makes the program read the structure file the .rcu now names, so the value
            ' shown at 187 comes from the new file.
            MainForm().scenario_open(Path.Combine(folder, "strsample.rcu"))
        End Using
        Dim shown As String = Nothing
        OnStructureForm("0305004", Sub(structures) shown = structures.txtSMCap.Text)
        Assert.Equal("0.1800", shown)
    End Sub

    <Fact>
    Public Sub AHistoricDiversionSavedIsReadBackFromTheDdhFile()
        Dim folder As String = OpenCopyOfSample("structure")

        ' Command3 opens the historic diversion editor. The first grid row's first month is set to
        ' 12.5.
        EditAndSave(Of statecui.frmHistDiv2)("0300905", Function(structures) structures.Command3,
                                             Sub(editor) GridTable(editor, "dgv_monthly_values").Rows(0)("month1") = 12.5F)

        ' The trailing space in the key stops the ID from matching a longer ID that begins with
        ' it.
        Dim record1990 As String = Record(Path.Combine(folder, "strsample.ddh"), "1990 0300905 ")
        Assert.Equal(12.5F, Single.Parse(Mid(record1990, 18, 8)))
        ' The 10-column field at column 114 must read 4183.5 after the edit, so a save that
        ' rewrote only the month would fail here.
        Assert.Equal(4183.5F, Single.Parse(Mid(record1990, 114, 10)))
        ' The 1991 records still number four, so rewriting the 1990 record neither drops nor
        ' duplicates other years' records.
        Assert.Equal(4, File.ReadAllLines(Path.Combine(folder, "strsample.ddh")).Count(Function(line) line.StartsWith("1991 ")))
    End Sub

    <Fact>
    Public Sub HistoricPumpingSavedAsANewPvhFileIsNamedByTheRcuAndShownOnReopening()
        Dim folder As String = OpenCopyOfSample("structure")
        Dim newFile As String = Path.Combine(folder, "pumping.pvh")

        Using New OnShown(Of statecui.frmHistDiv2)(Sub(editor)
                                                       GridTable(editor, "dgv_monthly_values").Rows(0)("month4") = 25.0F
                                                       Using New FileDialogAnswerer(editor.SaveFileDialog1, newFile)
                                                           ' Save As goes through SaveFileDialog1, answered
                                                           ' with the new .pvh path. The editor is then closed
                                                           ' with File › Exit.
                                                           MenuItem(editor, "SaveAsToolStripMenuItem").PerformClick()
                                                       End Using
                                                       MenuItem(editor, "mnuExit").PerformClick()
                                                   End Sub)
            OnStructureForm("0305004", Sub(structures) structures.Button1.PerformClick())
        End Using

        ' Monthly fields are 8 columns wide and start at column 18, so the fourth month is at 18 +
        ' 3 × 8 = 42.
        Assert.Equal(25.0F, Single.Parse(Mid(Record(newFile, "1990 0305004 "), 42, 8)))
        Dim rcu As String() = File.ReadAllLines(Path.Combine(folder, "strsample.rcu"))
        ' Saving as a new file must change the .rcu's Well_Historic_Monthly line to name it.
        Assert.EndsWith("pumping.pvh", rcu.Single(Function(line) line.StartsWith("Well_Historic_Monthly")))
        Using New MessageBoxAnswerer()
            MainForm().scenario_open(Path.Combine(folder, "strsample.rcu"))
        End Using
        Dim april1990 As Object = Nothing
        Using New OnShown(Of statecui.frmHistDiv2)(Sub(editor)
                                                       ' The value is taken from the grid after the
                                                       ' reopened scenario is read, so it comes from the
                                                       ' new .pvh file.
                                                       april1990 = GridTable(editor, "dgv_monthly_values").Rows(0)("month4")
                                                       MenuItem(editor, "mnuExit").PerformClick()
                                                   End Sub)
            OnStructureForm("0305004", Sub(structures) structures.Button1.PerformClick())
        End Using
        Assert.Equal(25.0F, CSng(april1990))
    End Sub

    <Fact>
    Public Sub ACropAcreageSavedIsReadBackFromTheCdsFile()
        ' The sample is copied without being opened because its crop files are edited first and
        ' the scenario is opened afterwards, at 243.
        Dim folder As String = CopyOfSample("structure")
        ' A crop code whose long name is close to another's (HA, UGHA) is written back as it was.
        For Each name As String In {"strsample.cch", "strsample.cds"}
            ' "HA" is padded with four spaces to the six characters of "ASCEPM", so every later
            ' fixed column in both files stays aligned.
            File.WriteAllText(Path.Combine(folder, name), File.ReadAllText(Path.Combine(folder, name)).Replace("GRASS_PASTURE.ASCEPM", "GRASS_PASTURE.HA    "))
        Next
        Using New MessageBoxAnswerer()
            MainForm().scenario_open(Path.Combine(folder, "strsample.rcu"))
        End Using

        ' The LIKE filter must match exactly one row, or Single throws. That alfalfa row's 1990
        ' acreage becomes 700.
        EditAndSave(Of statecui.frmCDS2)("0300905", Function(structures) structures.Command5,
                                         Sub(editor) GridTable(editor, "dgv_crop_acreages").Select("crop_name LIKE 'ALFALFA*'").Single()("1990") = 700.0F)

        Dim cds As String() = File.ReadAllLines(Path.Combine(folder, "strsample.cds"))
        Dim structureAt As Integer = Array.FindIndex(cds, Function(line) line.StartsWith("1990 0300905 "))
        ' The structure's total acreage, 10 columns at column 36, must read 1498 after the edit.
        Assert.Equal(1498.0F, Single.Parse(Mid(cds(structureAt), 36, 10)))
        ' A structure's crop lines are the lines after its record that begin with a space. The
        ' scan stops at the next record.
        Dim alfalfa As String = cds.Skip(structureAt + 1).TakeWhile(Function(line) line.StartsWith(" ")).Single(Function(line) line.Contains("ALFALFA"))
        Assert.Equal(700.0F, Single.Parse(Mid(alfalfa, 46, 10)))
        ' The renamed crop must come back as "GRASS_PASTURE.HA" followed by a space, so a similar
        ' longer code would not pass.
        Assert.Contains(cds.Skip(structureAt + 1).TakeWhile(Function(line) line.StartsWith(" ")), Function(line) line.Trim().StartsWith("GRASS_PASTURE.HA "))
    End Sub

    <Fact>
    Public Sub AnEfficiencySavedIsReadBackFromTheIpyFile()
        Dim folder As String = OpenCopyOfSample("structure")

        ' Command6 opens the efficiency editor. The first row's canal efficiency becomes 0.7.
        EditAndSave(Of statecui.frmEff2)("0301011", Function(structures) structures.Command6,
                                         Sub(editor) GridTable(editor, "dgv_data").Rows(0)("canal_efficiency") = 0.7F)

        Dim record1990 As String = Record(Path.Combine(folder, "strsample.ipy"), "1990 0301011 ")
        Assert.Equal(0.7F, Single.Parse(Mid(record1990, 18, 6)))
        ' The 12-column field at column 68 keeps its 120, so saving an efficiency leaves the
        ' pumping value untouched.
        Assert.Equal(120.0F, Single.Parse(Mid(record1990, 68, 12)))

        ' The control line is optional: without it the first record is read as a record.
        Dim ipy As String = Path.Combine(folder, "strsample.ipy")
        ' Comment lines and lines not beginning with a space are kept. In this sample, that
        ' removes the control line.
        File.WriteAllLines(ipy, File.ReadAllLines(ipy).Where(Function(line) line.StartsWith("#") OrElse Not line.StartsWith(" ")))
        Dim efficiencies As DataTable = Nothing
        Using New OnShown(Of statecui.frmEff2)(Sub(editor)
                                                   ' The table is copied before Exit, so the assertion
                                                   ' at 278 does not depend on the editor's grid after
                                                   ' it closes.
                                                   efficiencies = GridTable(editor, "dgv_data").Copy()
                                                   MenuItem(editor, "mnuExit").PerformClick()
                                               End Sub)
            OnStructureForm("0300905", Sub(structures) structures.Command6.PerformClick())
        End Using
        ' Without the control line, the 1990 record of 0300905 must still be read as data, with
        ' its 0.8 efficiency.
        Assert.Equal(0.8F, CSng(efficiencies.Select("year = 1990").Single()("canal_efficiency")))
    End Sub

    <Fact>
    Public Sub APumpingRateSavedIsReadBackFromTheIpyFile()
        Dim folder As String = OpenCopyOfSample("structure")

        ' Command7 opens the pumping editor. The first row's maximum monthly pumping is set to
        ' 130.
        EditAndSave(Of statecui.frmIPY2)("0301011", Function(structures) structures.Command7,
                                         Sub(editor) GridTable(editor, "dgv_data").Rows(0)("max_monthly_pumping_af") = 130.0F)

        Dim record1990 As String = Record(Path.Combine(folder, "strsample.ipy"), "1990 0301011 ")
        Assert.Equal(130.0F, Single.Parse(Mid(record1990, 68, 12)))
        ' The 8-column field at column 52 keeps its 150, so only the edited value changes.
        Assert.Equal(150.0F, Single.Parse(Mid(record1990, 52, 8)))
    End Sub

    <Fact>
    Public Sub ClimateWeightsSavedInTheWeightingDialogRewriteTheStrFile()
        Dim folder As String = OpenCopyOfSample("structure")

        ' Save is the only menu item clicked, so this dialog must close on its own after saving
        ' for the structure form's callback to continue.
        Using New OnShown(Of statecui.frmClimWts)(Sub(dialog)
                                                     dialog.txtTmpWt1.Text = "0.40"
                                                     dialog.txtTmpWt2.Text = "0.35"
                                                     dialog.mnuSave.PerformClick()
                                                 End Sub)
            ' Closing the dialog validates its boxes, the empty ones of the unused rows too.
            Dim texts As List(Of String) = OnStructureForm("0305004", Sub(structures) structures.Command8.PerformClick())
            ' No message box appears, though the unused rows' boxes are empty.
            Assert.Empty(texts)
        End Using

        Dim weights As String()() = WeightLines(Path.Combine(folder, "strsample.str"), "0305004")
        ' Each weight line reads station ID, then the value typed into the txtTmpWt box, then a
        ' second weight the edit leaves alone. Here the edited weights are 0.40 + 0.35 + 0.25 =
        ' 1.00.
        Assert.Equal({"3005", "0.40", "0.50"}, weights(0).Take(3))
        Assert.Equal({"3553", "0.35", "0.25"}, weights(1).Take(3))
        Assert.Equal({"5116", "0.25", "0.25"}, weights(2).Take(3))

        ' Weights that sum to 1 to the two places they are stored in save without a warning.
        Using New OnShown(Of statecui.frmClimWts)(Sub(dialog)
                                                     ' 0.60 + 0.30 + 0.10 adds to exactly 1.00 at two
                                                     ' decimals, so no warning is expected.
                                                     dialog.txtTmpWt1.Text = "0.60"
                                                     dialog.txtTmpWt2.Text = "0.30"
                                                     dialog.txtTmpWt3.Text = "0.10"
                                                     dialog.mnuSave.PerformClick()
                                                     ' File › Exit is clicked only if Save left the
                                                     ' dialog open.
                                                     If dialog.Visible Then dialog.mnuExit.PerformClick()
                                                 End Sub)
            Assert.Empty(OnStructureForm("0305004", Sub(structures) structures.Command8.PerformClick()))
        End Using
        Assert.Equal({"5116", "0.10"}, WeightLines(Path.Combine(folder, "strsample.str"), "0305004")(2).Take(2))
    End Sub

    <Fact>
    Public Sub AnEfficiencyAboveOneIsRejectedWithItsMessage()
        Dim folder As String = OpenCopyOfSample("structure")
        Dim ipy As String = Path.Combine(folder, "strsample.ipy")
        Dim before As String = File.ReadAllText(ipy)

        Dim texts As List(Of String) = Nothing
        Using New OnShown(Of statecui.frmEff2)(Sub(editor)
                                                   Dim grid As DataGridView = editor.dgv_data
                                                   ' Typing 1.5 into row 0, column 1 and then moving
                                                   ' the current cell to column 2 commits the edit and
                                                   ' triggers validation. CancelEdit then restores the
                                                   ' old value.
                                                   grid.CurrentCell = grid.Item(1, 0)
                                                   grid.BeginEdit(True)
                                                   grid.EditingControl.Text = "1.5"
                                                   grid.CurrentCell = grid.Item(2, 0)
                                                   grid.CancelEdit()
                                                   MenuItem(editor, "mnuExit").PerformClick()
                                               End Sub)
            ' The rejection message is collected by the answerer inside OnStructureForm, which
            ' answers No for every box in the session.
            texts = OnStructureForm("0301011", Sub(structures) structures.Command6.PerformClick())
        End Using

        Assert.Contains("An efficiency must be a number between 0 and 1", texts)
        ' The editor is closed without saving, so the .ipy file must be unchanged.
        Assert.Equal(before, File.ReadAllText(ipy))
    End Sub
End Class
