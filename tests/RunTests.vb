''' <summary>
''' Run › Run Simulation with the model stand-in statecu.exe that the build puts beside the program:
''' the log the main window reads on its next repaint, and the binary output the report generator reads.
''' </summary>
Public Class RunTests

    ''' <summary>Opens the scenario, lets Run start the model (answering its question about open
    ''' forms) and repaints the main window, as the program does after the run.</summary>
    Private Shared Function OpenAndRun(rcu As String, Optional beforeRun As Action = Nothing) As statecui.initfm
        Dim main As statecui.initfm = MainForm()
        Dim startFolder As String = Directory.GetCurrentDirectory()
        ' Run starts statecu.exe from the program's own folder; the runner may load the program
        ' from a shadow copy, so the stand-in built beside the tests is put there too.
        Dim programFolder As String = statecui.My.MyProject.Application.Info.DirectoryPath
        If Not File.Exists(Path.Combine(programFolder, "statecu.exe")) Then
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "statecu.exe"), Path.Combine(programFolder, "statecu.exe"))
        End If
        Using New MessageBoxAnswerer(DialogResult.Yes)
            main.scenario_open(rcu)
            Assert.True(main.mnuRun.Enabled)
            If beforeRun IsNot Nothing Then beforeRun()
            main.mnuRunSimulation.PerformClick()
            main.Refresh()
            Application.DoEvents()
        End Using
        Directory.SetCurrentDirectory(startFolder)
        Return main
    End Function

    Private Shared Function Items(box As ComboBox) As List(Of String)
        Return box.Items.Cast(Of Object)().Select(Function(item) item.ToString()).ToList()
    End Function

    <Fact>
    Public Sub ARunOnTheClimateSampleIsReadAsSuccessfulAndItsBd1Opens()
        Dim folder As String = CopyOfSample("climate")

        Dim main As statecui.initfm = OpenAndRun(Path.Combine(folder, "climsample.rcu"))

        Assert.Equal("Simulation Performed", main.Label6.Text)
        Assert.True(File.Exists(Path.Combine(folder, "climsample.sum")))
        Assert.Contains("3005         FORT COLLINS", File.ReadAllText(Path.Combine(folder, "climsample.obc")))
        Using report As New statecui.frmWBSum_New()
            report.ReadFileHeaderIntoControlLists(Path.Combine(folder, "climsample.bd1"))
            Assert.Equal({"All Structures", "3005 (FORT COLLINS)", "3553 (GREELEY UNC)", "5116 (LONGMONT 2 ESE)", "FLD001 (TIMNATH FIELD LOCATION)"}, Items(report.StructureListComboBox))
            Assert.Contains("Irrigation Water Reqt", Items(report.FieldListComboBox).Select(Function(name) name.Trim()))
            Assert.Equal({"1990", "1991", "1992"}, Items(report.BeginYearList))
        End Using
    End Sub

    <Fact>
    Public Sub ARunOnThePenmanMonteithStructureSampleWritesItsOpm()
        Dim folder As String = CopyOfSample("structure")

        Dim main As statecui.initfm = OpenAndRun(Path.Combine(folder, "strsample.rcu"))

        Assert.Equal("Simulation Performed", main.Label6.Text)
        Assert.Contains(File.ReadAllLines(Path.Combine(folder, "strsample.log")), Function(line) line.Contains("Penman_CropCoefficient file strsample.kpm"))
        Assert.Contains("0300905      PLEASANT VALLEY DITCH", File.ReadAllText(Path.Combine(folder, "strsample.opm")))
        Assert.Equal("Detailed CU Output File (*.opm)", main.tab1.Text)

        ' Opened again from another current folder, Results › StateCU Model Log File shows the log.
        Using answers As New MessageBoxAnswerer()
            main.scenario_open(Path.Combine(folder, "strsample.rcu"))
            Assert.False(statecui.My.MyProject.Forms.frmFortranLog.Visible)
            main.mnuToolsLog.PerformClick()
            Assert.Empty(answers.Texts)
        End Using
        Dim viewer As statecui.frmFortranLog = statecui.My.MyProject.Forms.frmFortranLog
        Assert.Contains("Penman_CropCoefficient file strsample.kpm", viewer.Text1.Text)
        viewer.Close()
    End Sub

    <Fact>
    Public Sub ARunWithAMissingInputShowsTheLogWithoutASuccessLine()
        Dim folder As String = CopyOfSample("structure")

        Dim main As statecui.initfm = OpenAndRun(Path.Combine(folder, "strsample.rcu"), Sub() File.Delete(Path.Combine(folder, "strsample.ppt")))

        Assert.Equal("Unsuccessful Simulation", main.Label6.Text)
        Dim log As String() = File.ReadAllLines(Path.Combine(folder, "strsample.log"))
        Assert.DoesNotContain(log, Function(line) Mid(line, 2, 10) = "Successful")
        Assert.Contains(log, Function(line) line.Contains("strsample.ppt does not exist"))
        Dim viewer As statecui.frmFortranLog = statecui.My.MyProject.Forms.frmFortranLog
        Assert.True(viewer.Visible)
        Assert.Contains("strsample.ppt does not exist", viewer.Text1.Text)
        viewer.Close()
    End Sub
End Class
