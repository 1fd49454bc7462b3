''' <summary>
''' File › Create new StateCU scenario with HydroBase Wizard, against the web-service stand-in
''' (stubs/hydrobase) started on a free port with the proxy's URL setting pointed at it.
''' </summary>
Public Class WizardTests

    ''' <summary>The stand-in's server process, stopped on Dispose; signs the program in with the given password.</summary>
    Private Class StandInService
        Implements IDisposable

        ''' <summary>
        ''' Killed and waited on in Dispose, so each Using block's server is gone before a later
        ''' test starts its own on another port.
        ''' </summary>
        Private ReadOnly Server As Process

        Friend Sub New(password As String)
            ' Binding to port 0 lets the system pick a free loopback port; the listener is stopped
            ' at once so the server process can take that port.
            Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            probe.Start()
            Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
            probe.Stop()
            Dim exe As String = Path.Combine(RepositoryFolder(), "stubs", "hydrobase", "bin", "Debug", "net48", "HydroBaseStandIn.exe")
            ' The server's exe path is quoted so a folder with spaces stays one argument, and the
            ' port follows as the second; standard output is redirected so its first line can be
            ' awaited.
            Server = Process.Start(New ProcessStartInfo(Process.GetCurrentProcess().MainModule.FileName, """" & exe & """ " & port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' The handler is attached before BeginOutputReadLine, so no early line is missed; any
            ' line at all counts as the server's sign that it is listening.
            Dim listening As New Threading.ManualResetEvent(False)
            AddHandler Server.OutputDataReceived, Sub(sender, e) listening.Set()
            Server.BeginOutputReadLine()
            ' Fails the test if the server writes nothing within 30 seconds (30000 ms).
            Assert.True(listening.WaitOne(30000))
            statecui.My.MySettings.Default("statecui_us_co_state_zalmenex_www_StateCU") = "http://127.0.0.1:" & port & "/hbwebservice/statecu.asmx"
            ' The user name is fixed; only the password varies, so a test can make the sign-in
            ' fail.
            statecui.Dimensions.hbws_username = "statecu_sample"
            statecui.Dimensions.hbws_password = password
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Server.Kill()
            Server.WaitForExit()
        End Sub
    End Class

    ''' <summary>A fresh folder for the wizard's scenarios (the program keeps them under ~/CDSS/Data/StateCUWizard).</summary>
    Private Shared Function NewWizardFolder() As String
        MainForm().CloseStateCUScenarioToolStripMenuItem.PerformClick() ' the wizard's menu item is off while a scenario is open
        ' The GUID makes each call's folder new and empty, which the Assert.Empty checks rely on.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "statecui-test-" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(folder)
        statecui.Dimensions.WizardDefaultScenarioFolder = folder
        Return folder
    End Function

    <Fact>
    Public Sub TheWizardMakesAClimateStationScenarioFromTheServicesDataAndOpensIt()
        Dim main As statecui.initfm = MainForm()
        ' A subset made earlier in the session leaves its rows in the program's tables.
        OpenCopyOfSample("climate")
        CreateSubset("twostations", "3005", "3553")
        Dim folder As String = NewWizardFolder()
        Dim forms = statecui.My.MyProject.Forms
        ' The click on the time-period OK does not return while the assumptions form is open, so
        ' this timer clicks that form's OK from inside its message loop.
        Dim closeAssumptions As New Timer With {.Interval = 50}
        AddHandler closeAssumptions.Tick, Sub() If forms.StateCUWizardAssumptionsForm.Visible Then forms.StateCUWizardAssumptionsForm.OK_Button.PerformClick()

        ' The answerer clicks OK on any message box the wizard shows on the way.
        Using service As New StandInService("cu-sample-1990"), answers As New MessageBoxAnswerer()
            main.CreateNewToolStripMenuItem.PerformClick()
            forms.WizardIntroForm.OK_Button.PerformClick()
            ' Confirms the right password signed in before the wizard goes on.
            Assert.Equal("Connected!", forms.WizardChooseAnalysisTypeForm.ConnectionStatusLabel.Text)
            forms.WizardChooseAnalysisTypeForm.NewScenarioNameTextBox.Text = "wiz1"
            forms.WizardChooseAnalysisTypeForm.OK_Button.PerformClick()
            ' Crops are picked by editing the rows of the table behind the crop step; two crops at
            ' 50 acres each make 100 acres, so alfalfa's share is 50/100 = 0.500, as checked in
            ' wiz1.cds.
            For Each crop As DataRow In statecui.PublicFunctions.StateCUDataSet.Tables("wizard_crop_list").Rows
                If crop("crop_name") = "ALFALFA.TR21" OrElse crop("crop_name") = "CORN_GRAIN.TR21" Then
                    crop("select_crop") = True
                    crop("crop_acres") = 50
                End If
            Next
            forms.WizardChooseCropForm.OK_Button.PerformClick()
            ' Only the two stations kept in the earlier subset are selected.
            With forms.WizardChooseStationForm.ClimateStationListDataGridView
                .ClearSelection()
                For Each station As DataGridViewRow In .Rows
                    station.Selected = station.Cells("stationID").Value = "3005" OrElse station.Cells("stationID").Value = "3553"
                Next
            End With
            forms.WizardChooseStationForm.OK_Button.PerformClick()
            ' The period 1991 to 1993 is checked below in the tmp header, and by the absence of
            ' any 1990 row.
            forms.WizardChooseTimePeriodForm.NumericUpDown1.Value = 1991
            forms.WizardChooseTimePeriodForm.NumericUpDown2.Value = 1993
            ' The timer runs only across this click, so the assumptions form is answered only in
            ' this step.
            closeAssumptions.Start()
            forms.WizardChooseTimePeriodForm.OK_Button.PerformClick()
            closeAssumptions.Stop()
        End Using

        Dim scenario As String = Path.Combine(folder, "wiz1")
        Dim tmp As String() = File.ReadAllLines(Path.Combine(scenario, "wiz1.tmp"))
        Assert.Contains("    1/1991  -     12/1993    F  CYR", tmp)
        Assert.Contains(tmp, Function(line) line.StartsWith("1991 3005 ") AndAlso line.Contains(" 28.89   30.65 "))
        Assert.DoesNotContain(tmp, Function(line) line.StartsWith("1990 "))
        Assert.Contains("ORCHARD_WITH_COVER.TR21", File.ReadAllText(Path.Combine(scenario, "wiz1.CCH")))
        Assert.Contains("     ALFALFA.TR21                       0.500", File.ReadAllText(Path.Combine(scenario, "wiz1.cds")))
        ' The opened scenario holds exactly the two chosen stations; the IDs are trimmed and
        ' sorted, since their padding and order are not fixed here.
        Assert.Equal(2, statecui.Dimensions.NumSta)
        Assert.Equal({"3005", "3553"}, {Trim(statecui.Dimensions.StaID(1)), Trim(statecui.Dimensions.StaID(2))}.OrderBy(Function(id) id))
        Assert.True(main.Visible)
        ' The Run menu being enabled shows the new scenario is open.
        Assert.True(main.mnuRun.Enabled)
    End Sub

    <Fact>
    Public Sub AWrongPasswordGivesNoConnectionAndKeepsTheWizardClosed()
        Dim main As statecui.initfm = MainForm()
        Dim folder As String = NewWizardFolder()
        Dim forms = statecui.My.MyProject.Forms

        Using New StandInService("not-the-password")
            ' With the wrong password the connection check reports False before the wizard starts.
            Assert.False(statecui.PublicFunctions.CreateHydroBaseConnection())
            main.CreateNewToolStripMenuItem.PerformClick()
            forms.WizardIntroForm.OK_Button.PerformClick()
            With forms.WizardChooseAnalysisTypeForm
                Assert.Equal("No connection.", .ConnectionStatusLabel.Text)
                ' With OK and the second group box disabled the wizard cannot go on, so Cancel is
                ' the only way out.
                Assert.False(.OK_Button.Enabled)
                Assert.False(.GroupBox2.Enabled)
                .Cancel_Button.PerformClick()
            End With
        End Using

        ' An empty folder shows that a cancelled wizard writes nothing.
        Assert.Empty(Directory.GetFileSystemEntries(folder))
        Assert.True(main.Visible)

        ' A step closed after it refused Continue ends the wizard too.
        folder = NewWizardFolder()
        Using service As New StandInService("cu-sample-1990"), answers As New MessageBoxAnswerer()
            main.CreateNewToolStripMenuItem.PerformClick()
            forms.WizardIntroForm.OK_Button.PerformClick()
            forms.WizardChooseAnalysisTypeForm.NewScenarioNameTextBox.Text = "wiz2"
            forms.WizardChooseAnalysisTypeForm.OK_Button.PerformClick()
            statecui.PublicFunctions.StateCUDataSet.Tables("wizard_crop_list").Select("crop_name = 'ALFALFA.TR21'").Single()("select_crop") = True
            statecui.PublicFunctions.StateCUDataSet.Tables("wizard_crop_list").Select("crop_name = 'ALFALFA.TR21'").Single()("crop_acres") = 100
            forms.WizardChooseCropForm.OK_Button.PerformClick()
            ' With no station selected, OK only raises the message box and leaves this step open;
            ' closing the step then ends the wizard.
            forms.WizardChooseStationForm.ClimateStationListDataGridView.ClearSelection()
            forms.WizardChooseStationForm.OK_Button.PerformClick()
            forms.WizardChooseStationForm.Close()
            ' That message box is the only one shown in the whole run.
            Assert.Equal({"No stations selected.  Pick one or more climate stations."}, answers.Texts)
        End Using
        Assert.Empty(Directory.GetFileSystemEntries(folder))
        Assert.True(main.Visible)
    End Sub
End Class
