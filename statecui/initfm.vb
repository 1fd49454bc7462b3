' Main window of the StateCU interface. It sets up the installation folders at start, opens a
' scenario file, shows the scenario's GIS layers on a map beside two linked station lists, runs
' the external statecu.exe model and opens its output files in an external text editor.
' initfm_Load prepares folders and data tables. scenario_open then calls openscen, loads the map
' through mapload and enables menus and buttons to match the scenario's options (ioption, iwatsup,
' iclim, climgis, strucgis). Selection is shared through shp, inst and ilists: a list or map click
' picks a shape, Map1.Refresh redraws, and Map1_AfterLayerDraw paints that shape. A simulation run
' sets irun so that the next Paint reads the log and either reports success or shows the log.
Option Strict Off
Option Explicit On
Imports MapObjectsLT
Imports VB = Microsoft.VisualBasic
Imports System.Data
Friend Class initfm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The shape to highlight. List and map clicks set it, and Map1_AfterLayerDraw draws it
    ''' whenever inst is 1.
    ''' </summary>
    Dim shp As Shape
    Dim shp1 As Shape
    Dim I As Short
    Dim r As MapObjectsLT.Rectangle
    Dim lyr As MapLayer
    ''' <summary>
    ''' Result of the last Identify on the map; Map1_MouseDownEvent reads its first entry as the
    ''' feature ID.
    ''' </summary>
    Dim featureInfo As MapObjectsLT.Strings
    ''' <summary>
    ''' The five layer objects are created once with the form and reused each time mapload loads a
    ''' scenario's map, which sets each one's file and symbol before adding it to Map1: dlayer takes
    ''' strucgis, slayer stategis, rlayer hydrogis, ELAYER divgis and layer climgis.
    ''' </summary>
    Dim dlayer As MapLayer = CreateObject("MapObjectsLT.MapLayer")
    Dim slayer As MapLayer = CreateObject("MapObjectsLT.MapLayer")
    Dim rlayer As MapLayer = CreateObject("MapObjectsLT.MapLayer")
    Dim ELAYER As MapLayer = CreateObject("MapObjectsLT.MapLayer")
    Dim layer As MapLayer = CreateObject("MapObjectsLT.MapLayer")
    ''' <summary>
    ''' Both are Short. ilists picks the active list: 0 for climate stations (ListView1, Command3)
    ''' and 1 for structures (ListView2, Command2). id1 holds the feature ID from the last list
    ''' click.
    ''' </summary>
    Dim ilists, id1 As Short
    ''' <summary>
    ''' Set to 1 just before a simulation starts; initfm_Paint checks it once, resets it to 0 and
    ''' reads the log file.
    ''' </summary>
    Dim irun As Short

    ''' <summary>
    ''' Counts visible forms to choose the warning text, then asks the user to confirm. On Yes it
    ''' closes every other form and deletes temporary files; on No it cancels the close through
    ''' eventArgs.Cancel.
    ''' </summary>
    Private Sub initfm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Cancel is worked on as a local copy and written back to eventArgs only at the end of the
        ' handler.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        Dim MyQueryForm As System.Windows.Forms.Form
        Dim FormCount As Integer

        Dim theExceptionMessage, anotherExceptionMessage As System.Exception
        FormCount = 0

        'Count the current loaded forms that are visible
        Try
            ' Forms that need Invoke belong to another thread and are not counted. Any exception
            ' while enumerating is swallowed, leaving FormCount at the count reached so far. This
            ' window is itself visible, so a count of 1 means only the main window is open.
            For Each MyQueryForm In My.Application.OpenForms
                If MyQueryForm.Visible And Not MyQueryForm.InvokeRequired Then FormCount += 1 ' InvokeRequired required compiling in vs2005 when push button was clicked
            Next
        Catch theExceptionMessage
        End Try

        'Check if more than one MDI child form is open
        If UnloadMode > 0 And FormCount > 1 Then
            MyMsgBoxTitle = "Warning!"
            MyMsgBoxPrompt = "The system indicates that some forms may still be open. To avoid losing data, close all forms and save data before exiting StateCU.  Are you sure you want to exit StateCUI?"
        ElseIf FormCount > 1 Then
            MyMsgBoxTitle = "Warning!"
            MyMsgBoxPrompt = "The system indicates that some forms may still be open. To avoid losing data, close all forms and save data before exiting StateCU.  Are you sure you want to exit StateCUI?"
        Else
            MyMsgBoxTitle = Me.Text
            MyMsgBoxPrompt = "Are you sure you want to exit StateCUI?"
        End If
        'Question to user and exit
        MyMsgBoxStyle = MsgBoxStyle.YesNo + MsgBoxStyle.Question
        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
        ' Only an explicit No keeps the window open; Yes closes the other forms and cleans up.
        If MyMsgBoxResponse = MsgBoxResult.No Then
            Cancel = True
        Else
            'Unload all forms
            Try
                For Each MyQueryForm In My.Application.OpenForms
                    ' The main window is recognized by the Tag set in initfm_Load and is left to
                    ' the close already in progress.
                    If MyQueryForm.Tag = Me.Tag Then
                    ElseIf Not MyQueryForm.InvokeRequired Then
                        MyQueryForm.Close()
                    End If
                Next
            Catch anotherExceptionMessage
            End Try
            ' Temporary files are removed only after the user confirms, so a cancelled close
            ' leaves them in place.
            Cancel = False

            'Delete temporary files
            DeleteTempFiles()
        End If

        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' frmAboutMap is shown modelessly; scenario_open makes this menu item visible only when the
    ''' opened scenario has GIS layers.
    ''' </summary>
    Sub mnuAboutMap_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAboutMap.Click
        frmAboutMap.Show()
    End Sub

    Sub mnuAboutStateCU_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAboutStateCU.Click
        frmAboutStateCU.Show()
    End Sub
    ''' <summary>
    ''' Resets the map to the full extent of all loaded layers, undoing any zoom made with a
    ''' left-button drag.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Map1.Extent = Map1.FullExtent
        Map1.Refresh()
    End Sub
    ''' <summary>
    ''' Makes the climate station list active. Command3 is highlighted with QBColor 14 while
    ''' Command2 gets QBColor 7, and ilists=0 makes later right-clicks on the map identify climate
    ''' stations.
    ''' </summary>
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(14))
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(7))
        ilists = 0
    End Sub
    ''' <summary>
    ''' Mirror of Command3_Click for the structure list, setting ilists to 1 so map clicks identify
    ''' structures.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(14))
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(7))
        ilists = 1
    End Sub
    Sub MapLayers_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
        'Shows layers form and sets properties of legend control
        mapdisplay.ShowDialog()
    End Sub
    Private Sub initfm_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub
    ''' <summary>
    ''' Opens the input summary file scenario.sum in the external text editor. The editor check
    ''' comes first, so with no editor set up the user is told to set one up even when the file
    ''' exists.
    ''' </summary>
    Sub inp1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles inp1.Click
        Dim strFilename As String
        strFilename = scenario & ".sum"
        If ExternalTextEditorExists Then
            If My.Computer.FileSystem.FileExists(datapath & strFilename) Then
                DisplayTextFileInEditor(datapath & strFilename)
            Else
                MyMsgBoxPrompt = "Input summary file does not exist, yet. Need to run simulation (StateCU model)."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = Me.Text
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            End If
        Else
            'No external text editor available
            MyMsgBoxPrompt = "Error: no external text editor available. Set-up an external text editor from the Tools menu."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = Me.Text
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
        End If
    End Sub
    Sub cropm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cropm.Click
        Newcrop.ShowDialog()
    End Sub
    ''' <summary>
    ''' iclim selects the control-options dialog: 0 opens the climate form and any other value the
    ''' structure form. scenario_open uses the same flag to hide the structure info menu.
    ''' </summary>
    Sub mnuModelControlOptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuModelControlOptions.Click
        If iclim = 0 Then 'climate related, not structure
            frmClimControl.ShowDialog()
        Else
            frmStrucControl.ShowDialog()
        End If
    End Sub
    Sub exitm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles exitm.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' new_data_saved is cleared before the modal editor opens, so afterwards True means data were
    ''' saved during this use of frmRCU2. In that case the scenario at scenfull is reopened to
    ''' reload it into the main window.
    ''' </summary>
    Sub mnuInputFileList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileList.Click
        dim bStatus as boolean
        LoadRCUDataIntoSourceDataSet()
        CheckRCUDataInSourceDataSet()
        new_data_saved = False
        frmRCU2.ShowDialog() ' modal form
        If new_data_saved Then
            If scenario_open(scenfull) Then
            Else
            End If
        Else
            'no new data was saved
        End If
    End Sub
    ''' <summary>
    ''' Sets the installation folders from the executable path, puts the window in its no-scenario
    ''' state and builds the RCU data tables. Any setup failure ends the program with End.
    ''' </summary>
    Private Sub initfm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Second character of the executable path. For "C:\CDSS\STATECU\BIN\statecui.exe" it is
        ' ":", and the drive "C:" becomes the base of the CDSS folders.
        Dim datapath_string As String = Mid$(System.Windows.Forms.Application.ExecutablePath, 2, 1)
        Dim bInitializeOK As Boolean

        ' A path with neither a drive letter nor a leading "/", such as a share path starting with
        ' "\\", ends the program here.
        If datapath_string = ":" Or Mid$(System.Windows.Forms.Application.ExecutablePath, 1, 1) = "/" Then
            'valid installation path (on a local drive; where paths have no drive letter, the CDSS folders are in the home folder)
            installation_drive_letter = If(datapath_string = ":", Mid$(System.Windows.Forms.Application.ExecutablePath, 1, 2), Environment.GetFolderPath(Environment.SpecialFolder.UserProfile))
            WizardDefaultScenarioFolder = installation_drive_letter & "\CDSS\Data\StateCUWizard\"
            CDSSDataFolder = installation_drive_letter & "\CDSS\DATA"
            CDSSBINFolder = installation_drive_letter & "\CDSS\STATECU\BIN"
        Else
            'notify user and exit
            MsgBox("StateCU must be run from a local installation (on a local drive).")
            End
        End If

        ' Form Tags are compared with this value to tell the main window apart when all other
        ' forms are closed.
        Me.Tag = "TheMainStateCUIWindow" ' string to identify this window later

        ListView1.ColumnHeaders.Add(, , "Name", 110)
        ListView1.ColumnHeaders.Add(, , "ID", 30)
        ' Until a scenario is opened, its output menus, the map panel, the lists and the map
        ' buttons stay disabled or hidden; scenario_open and mapload turn them on.
        inp1.Enabled = False ' input summary file
        tab1.Enabled = False 'detailed cu model output
        imapch = 0
        irun = 0
        ListView2.ColumnHeaders.Add(, , "Name", 120)
        ListView2.ColumnHeaders.Add(, , "ID", 30)
        ListView1.View = ComctlLib.ListViewConstants.lvwReport
        ListView2.View = ComctlLib.ListViewConstants.lvwReport
        ' With isel at 0, Map1_MouseDownEvent ignores clicks and mapload skips loading layers.
        isel = 0
        Command1.Enabled = False
        Command1.Visible = False
        Command2.Enabled = False
        Command3.Enabled = False
        ListView1.Enabled = False
        ListView2.Enabled = False
        Panel1.Visible = False ' hiding map
        Panel3.Visible = False ' hiding climate ListView
        Panel2.Visible = True ' label at the bottom of statecu main window
        ' Legend for the prefixes in list item text. Items marked "-" have no map feature, which
        ' is why the list click handlers ignore them.
        Label7.Text = " +  In Data, On Map" & vbCrLf & " -  In Data, Not on Map" & vbCrLf & " *  Not in Data, On Map"
        Image1.Visible = True ' image background initially
        ProgressBar1.Visible = False ' progress bar progression (from load to initial)
        ProgressBar1.Maximum = 900

        ' The data folder starts as the folder of the executable; the output file handlers prefix
        ' it to scenario file names.
        datapath = My.Application.Info.DirectoryPath
        mnuAboutMap.Visible = False

        'Setup Text Editor for Application
        ExternalTextEditorExists = SetupExternalTextEditor()

        ' The tables must be declared before they are populated. Either step failing is reported
        ' as an internal error and stops the program.
        bInitializeOK = bInitializeDataTables() ' declare RCU data tables
        If bInitializeOK Then
            bInitializeOK = bpopulatedatatables() ' populate RCU data tables
            If bInitializeOK Then
                'continue normal initialization
            Else
                MsgBox("statecui.exe internal error. error populating data tables. initfm_Load")
                End
            End If
        Else
            MsgBox("statecui.exe internal error. error initializing data tables. initfm_Load")
            End
        End If

    End Sub
    ''' <summary>
    ''' Runs on every repaint but does work only once after each simulation, because irun is reset
    ''' to 0 at once. It scans the statecu log for a line whose characters 2 to 11 read
    ''' "Successful". If none is found the log is shown; otherwise Label6 reports success.
    ''' </summary>
    Private Sub initfm_Paint(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim lstr As String
        Dim iflag As Short
        If irun = 1 Then
            irun = 0
            ' A logfile with a drive letter or a leading "/" is used as is. Otherwise it is joined
            ' to datapath, adding a backslash only when datapath lacks one; "C:\Data" and
            ' "run.log" give "C:\Data\run.log".
            If Mid$(logfile, 2, 1) = ":" Or Mid$(logfile, 1, 1) = "/" Then
                ' File number 2 is fixed; it is closed after the scan, so it is free for the next
                ' run.
                FileOpen(2, logfile, OpenMode.Input)
            ElseIf Mid$(datapath, Len(datapath), 1) = "\" Then
                FileOpen(2, datapath & logfile, OpenMode.Input)
            Else
                FileOpen(2, datapath & "\" & logfile, OpenMode.Input)
            End If

            iflag = 0

            Do Until EOF(2)
                lstr = LineInput(2)
                ' A line " Successful termination" has "Successful" at characters 2 to 11 and sets
                ' iflag; the rest of the file is still read to the end.
                If Mid$(lstr, 2, 10) = "Successful" Then
                    iflag = 1
                End If
            Loop
            FileClose(2)

            If iflag = 0 Then
                      ' ilogsw is 1 here and 2 in mnuToolsLog_Click, each set just before
                      ' ShowLogFile is called.
                      ilogsw = 1
                      ShowLogFile()
            Else
                Label6.Text = "Simulation Performed"
            End If
        End If
    End Sub
    Private Sub initfm_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

    End Sub
    ''' <summary>
    ''' Checks that the output file for options 1 and 2 exists and tells the user to run the
    ''' simulation if not; options 3 to 5 and other values do nothing. The relative name is resolved
    ''' against the current directory, which mnuRunSimulation_Click sets to datapath.
    ''' </summary>
    Private Sub graph1_Click()
        icul = 0
        Select Case ioption
            Case 1 ' net irrigation crop demand
                Dim fn As String
                fn = Trim$(scenario & ".iwr")
                If Not My.Computer.FileSystem.FileExists(fn) Then
                    MsgBox("Output does not exist for this input" & vbLf & _
                        "Please perform simulation with Run button")
                End If
            Case 2 ' net irrigation generated runoff
                Dim fn As String
                fn = Trim$(scenario & ".net")
                If Not My.Computer.FileSystem.FileExists(fn) Then
                    MsgBox("Output does not exist for this input" & vbLf & _
                        "Please perform simulation with Run button")
                End If
            Case 3
            Case 4
            Case 5
        End Select
    End Sub
    Sub guim_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles guim.Click

    End Sub
    ''' <summary>
    ''' Items whose text begins with "-" are in the data but not on the map, so no shape is
    ''' searched. Otherwise the climate list becomes active and the matching shape is found in
    ''' Layers(0) by the feature ID stored in the item's Tag.
    ''' </summary>
    Private Sub ListView1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListView1.ClickEvent
        If Mid$(ListView1.SelectedItem.Text, 1, 1) = "-" Then
            Exit Sub
        Else
            Label6.Text = ""
            ilists = 0
            Command3.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(14))
            Command2.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(7))
            id1 = Val(ListView1.SelectedItem.Tag)
            ' Str puts a leading space before a positive number, so ID 12 gives the expression
            ' "FeatureID= 12".
            shp = Map1.Layers(0).Find("FeatureID=" & Str(id1))
            ' inst=1 together with the new shp makes the Refresh below draw the highlighted shape
            ' through Map1_AfterLayerDraw.
            inst = 1
            Map1.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Unlike the climate list, this handler makes the structure list active and clears inst before
    ''' the "-" check. Clicking an unmapped structure therefore still switches lists and drops any
    ''' earlier highlight on the next redraw.
    ''' </summary>
    Private Sub listview2_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListView2.ClickEvent
        Label6.Text = ""
        ilists = 1
        Command2.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(14))
        Command3.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(7))
        inst = 0
        If Mid$(ListView2.SelectedItem.Text, 1, 1) = "-" Then
            Exit Sub
        Else
            id1 = Val(ListView2.SelectedItem.Tag)
            ' With climate data loaded, the code takes Layers(1) as the structure layer, and
            ' without climate data Layers(0). This matches the layer choice in
            ' Map1_MouseDownEvent.
            If climgis <> "" Then
                shp = Map1.Layers(1).Find("FeatureID=" & Str(id1))
            Else
                shp = Map1.Layers(0).Find("FeatureID=" & Str(id1))
            End If

            inst = 1

            Map1.Refresh()
        End If
    End Sub
    Sub mnuToolsLog_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuToolsLog.Click
        Dim logname As String

        ' Unlike the log check after a run, this shows the log only if the file exists, and
        ' otherwise asks for a rerun.
        ilogsw = 2
        logname = logfile
        ' A full name is checked as given, a bare name in the scenario folder (datapath).
        addpath(logname)
        If My.Computer.FileSystem.FileExists(logname) Then
            ShowLogFile()
        Else
            MsgBox("Log file does not exist - rerun simulation.")
        End If
    End Sub

    ''' <summary>
    ''' Does nothing while isel is 0. A left-button press lets the user drag a rectangle and zooms
    ''' to it. Any other button identifies the feature within 5 pixels of the click in the active
    ''' list's layer, highlights it and, when the list is in sync, selects its row.
    ''' </summary>
    Private Sub Map1_MouseDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMapObjectsLT._DMapEvents_MouseDownEvent) Handles Map1.MouseDownEvent
        Dim flds As MapObjectsLT.Strings
        Dim sid, scid As Short
        Dim ptClick As MapObjectsLT.Point
        Dim lyr As MapLayer = CreateObject("MapObjectsLT.MapLayer")

        If isel = 0 Then
            Exit Sub
        End If
        Label6.Text = ""
        If climgis <> "" Then
            ' The first row is selected before anything else, so the earlier selection is dropped
            ' even when the click finds nothing.
            ListView1.SelectedItem = ListView1.ListItems.Item(1)
        Else
            ListView2.SelectedItem = ListView2.ListItems.Item(1)
        End If
        ' 1 is the left mouse button.
        If eventArgs.button = 1 Then
            Map1.Extent = Map1.TrackRectangle
        Else
            If climgis <> "" Then
                If ilists = 0 Then
                    lyr = Map1.Layers(0)
                End If
                If ilists = 1 Then
                    lyr = Map1.Layers(1)
                End If
            Else
                If ilists = 1 Then
                    lyr = Map1.Layers(0)
                End If
            End If

            ptClick = Map1.ToMapPoint(eventArgs.x, eventArgs.y)
            flds = lyr.Fields
            ' The 5-pixel tolerance is converted to map units at the current zoom, so the search
            ' radius on screen stays the same when zoomed in or out.
            featureInfo = lyr.Identify(ptClick, Map1.ToMapDistance(5))
            If featureInfo.Count > 0 Then
                'point allowed in map (2)
                scid = Val(featureInfo(1)) 'getfeatureID
                ' The shape is looked up again by the identified ID using the same layer choice as
                ' above, so shp always comes from the layer of the active list.
                If climgis <> "" Then
                    If ilists = 0 Then
                        shp = Map1.Layers(0).Find("FeatureID=" & Str(scid))
                    End If
                    If ilists = 1 Then
                        shp = Map1.Layers(1).Find("FeatureID=" & Str(scid))
                    End If
                Else
                    If ilists = 1 Then
                        shp = Map1.Layers(0).Find("FeatureID=" & Str(scid))
                    End If
                End If

                inst = 1
                If featureInfo(1) > 0 Then
                    ' cli_sync_ok and str_sync_ok gate the list update. When they are off, the map
                    ' highlight changes but the list selection stays on its first row.
                    If ilists = 0 And cli_sync_ok Then

                        ' climno1 and divno give the item counts, and ListItems is 1-based, so sid
                        ' runs from 1 to the count. Each item with a matching Tag is selected in
                        ' turn, leaving the last match selected.
                        For sid = 1 To climno1
                            'select each item in the ListView (climate station)
                            If Val(ListView1.ListItems.Item(sid).Tag) = scid Then ' changed (sid).Text to (sid).Tag
                                ListView1.SelectedItem = ListView1.ListItems.Item(sid)
                                ListView1.ListItems.Item(sid).EnsureVisible()
                                ListView1.Focus()
                            End If
                        Next sid

                    ElseIf ilists = 1 And str_sync_ok Then

                        For sid = 1 To divno
                            If Val(ListView2.ListItems.Item(sid).Tag) = scid Then
                                ListView2.SelectedItem = ListView2.ListItems.Item(sid)
                                ListView2.ListItems.Item(sid).EnsureVisible()
                                ListView2.Focus()
                            End If
                        Next sid

                    End If

                End If

                Map1.Refresh()
            Else
                ' The message names the kind of feature the active list expects; with no climate
                ' data, ilists=0 gets the structure message.
                If climgis <> "" Then
                    If ilists = 0 Then
                        MsgBox("You must point to a climate station", MsgBoxStyle.Exclamation)

                    End If
                    If ilists = 1 Then
                        MsgBox("You must point to a diversion structure", MsgBoxStyle.Exclamation)
                    End If
                Else
                    If ilists = 0 Then
                        MsgBox("You must point to a diversion structure", MsgBoxStyle.Exclamation)
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Runs after each layer is drawn, so the selected shape is redrawn over every layer and ends
    ''' on top of the last one.
    ''' </summary>
    Private Sub Map1_AfterLayerDraw(ByVal eventSender As System.Object, ByVal eventArgs As AxMapObjectsLT._DMapEvents_AfterLayerDrawEvent) Handles Map1.AfterLayerDraw
        'after map,layer redraw make glyph symbol for selected feature
        'need updated selected item to draw
        Dim sym As Symbol = CreateObject("MapObjectsLT.Symbol")
        sym.Color = Convert.ToUInt32(255) 'red
        If inst = 1 Then Map1.DrawShape(shp, sym)

    End Sub
    Private Sub ListView1_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As AxComctlLib.ListViewEvents_ColumnClickEvent) Handles ListView1.ColumnClick
        Label6.Text = ""

        ' Column header Index is 1-based while SortKey is 0-based, so clicking "ID" (header 2)
        ' sorts on SortKey 1.
        ListView1.SortKey = eventArgs.columnHeader.Index - 1
        ListView1.Sorted = True
        ' Scrolls back to the first row after sorting.
        ListView1.ListItems.Item(1).EnsureVisible()
    End Sub
    Private Sub ListView2_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As AxComctlLib.ListViewEvents_ColumnClickEvent) Handles ListView2.ColumnClick
        Label6.Text = ""

        ListView2.SortKey = eventArgs.columnHeader.Index - 1
        ListView2.Sorted = True
        ListView2.ListItems.Item(1).EnsureVisible()
    End Sub
    ''' <summary>
    ''' Removes temporary files, opens the RCU file through openscen and, on success, sets the map,
    ''' lists, buttons and menus to fit the scenario's options. On failure only Label6 changes.
    ''' rcu_file_name is passed ByRef straight to openscen.
    ''' </summary>
    Public Function scenario_open(ByRef rcu_file_name As String) As Boolean

        DeleteTempFiles()

        ' gisflag stays 1 unless openscen sets it to 0, in which case the map is hidden and the
        ' background image shown.
        gisflag = 1 ' initialize to show gis data exist
        If OpenScenario.openscen(rcu_file_name) Then
            'gisflag=0 if scenario map file (*.mxd file) has no layers from a GIS (not defined in the mxd) 
            'gisflag=1 if scenario mxd file has layers from GIS, but may not be valid GIS data

            If gisflag = 0 Then ' no gis data
                Map1.Visible = False
                Panel1.Visible = False
                Panel3.Visible = False
                mnuAboutMap.Visible = False
                Image1.Visible = True
                ListView1.Enabled = False
                ListView2.Enabled = False
                Command3.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(7))
                Command2.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(7))
                Command3.Enabled = False
                Command2.Enabled = False
                Command1.Visible = False

            Else
                'map input file exist
                mapload()
                mnuAboutMap.Visible = True
                ListView1.Enabled = True
                Command1.Visible = True
                Command1.Enabled = True
                If climgis = "" Then
                    'no climate stations
                    Command3.Visible = False
                    ListView1.Visible = False
                    ilists = 1
                Else
                    Command3.Enabled = True
                    Command3.Visible = True
                    ListView1.Visible = True
                    ilists = 0
                End If
                If strucgis = "" Then
                    'no structure locations
                    ListView2.Visible = False
                    Command2.Visible = False
                Else
                    ListView2.Enabled = True
                    ListView2.Visible = True 'enables listview selection
                    Command2.Enabled = True
                    Command2.Visible = True
                End If
                If climgis <> "" Or strucgis <> "" Then
                    Label7.Visible = True
                Else
                    Label7.Visible = False
                End If
            End If
            ' Scenario menus are enabled for both the map and no-map cases. Opening, creating and
            ' editing scenario files are disabled, so no other scenario can be opened until this
            ' one is closed.
            mnuData.Enabled = True
            mnuInputFileList.Enabled = True
            mnuInputFileList.Visible = True
            mnuModelControlOptions.Enabled = True
            mnuModelControlOptions.Visible = True
            cropm.Enabled = True
            cropm.Visible = True
            mnuClimStaInfo.Enabled = True
            mnuClimStaInfo.Visible = True
            tab1.Enabled = False
            'mnustrucinfo

            If iclim = 0 Then
                mnuStrucInfo.Visible = False
                mnuStrucInfo.Enabled = False
            Else
                mnuStrucInfo.Visible = True
                mnuStrucInfo.Enabled = True
            End If
            mnuRun.Enabled = True
            mnuRunSimulation.Enabled = True
            mnuResults.Enabled = True
            inp1.Enabled = True ' summary output file (*.sum)
            EditNewScenarioFileToolStripMenuItem.Enabled = False
            EditExistingScenarioFileToolStripMenuItem.Enabled = False
            mnuFileOpen.Enabled = False
            CreateNewToolStripMenuItem.Enabled = False
            CloseStateCUScenarioToolStripMenuItem.Enabled = True
            CreateNewSubsetScenarioToolStripMenuItem.Enabled = True

            'detailed cu output file - tab1
            '  ---> this item is enabled if (ioption = 1 or ioption = 5)
            Select Case ioption
                ' Only ioption 1 and 5 enable tab1, and tab1_Click builds the .obc or .opm file
                ' name from the same values.
                Case 0
                    tab1.Enabled = False
                Case 1
                    tab1.Enabled = True
                    tab1.Text = "Detailed CU Output File (*.obc)"
                Case 2
                    tab1.Enabled = False
                Case 3
                    tab1.Enabled = False
                Case 4
                    tab1.Enabled = False
                Case 5
                    tab1.Enabled = True
                    tab1.Text = "Detailed CU Output File (*.opm)"
                Case Else
                    tab1.Enabled = False
            End Select

            ' iwatsup values 1, 2 and 4 enable all three water budget items; 0, 3 and any other
            ' value disable them.
            Select Case iwatsup
                Case 0
                    DetailedWaterBudget.Enabled = False
                    FourCatWaterBudget.Enabled = False
                    ScenarioWaterBudget.Enabled = False
                Case 1
                    DetailedWaterBudget.Enabled = True
                    FourCatWaterBudget.Enabled = True
                    ScenarioWaterBudget.Enabled = True
                Case 2
                    DetailedWaterBudget.Enabled = True
                    FourCatWaterBudget.Enabled = True
                    ScenarioWaterBudget.Enabled = True
                Case 4
                    DetailedWaterBudget.Enabled = True
                    FourCatWaterBudget.Enabled = True
                    ScenarioWaterBudget.Enabled = True
                Case Else
                    DetailedWaterBudget.Enabled = False
                    FourCatWaterBudget.Enabled = False
                    ScenarioWaterBudget.Enabled = False
            End Select

        Else
            Label6.Text = "Could not open scenario (" & scenario & "). Open a different scenario file."
        End If

    End Function
    ''' <summary>
    ''' Lets the user pick an RCU file, starting in the CDSS folder of the installation drive, and
    ''' passes it to scenario_open. Cancelling leaves "Loading Input Files" in Label6.
    ''' </summary>
    Sub mnuFileOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpen.Click

        'Limit selection to rcu files
        CommonDialog1Open.Filter = "Response (*.rcu)|*.rcu|All Files (*.*)|*.*"

        'Set the filter
        CommonDialog1Open.FilterIndex = 1

        'Initialize the file Name path back to null
        CommonDialog1Open.FileName = ""

        'Set the initial directory (start in the CDSS folder of the installation drive)
        CommonDialog1Open.InitialDirectory = installation_drive_letter & "\CDSS"

        Label6.Text = "Loading Input Files"

        If CommonDialog1Open.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            'have rcu data file: open files and load maps showing projects
            scenario_open(CommonDialog1Open.FileName) ' pass by ref
        End If
    End Sub
    Sub mnuDataCreateNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        WizardIntroForm.ShowDialog()
    End Sub

    ' climate station information 
    Sub mnuClimStaInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClimStaInfo.Click
        frmClimInfo_Alternative.ShowDialog() 'alternative or frmClimInfo
    End Sub

    ' structure information 
    Sub mnuStrucInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuStrucInfo.Click
        frmStrucInfo.ShowDialog()
    End Sub

    ' open the results with text editor
    Sub tab1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tab1.Click
        ' Options 0, 2, 3 and 4 leave at once, matching the cases where scenario_open disables
        ' tab1. Values outside 0 to 5 leave fname empty, so the existence check fails and the
        ' missing-file message is shown.
        Dim fname As String = ""

        Select Case ioption
            Case 0
                'tab1 disabled
                Exit Sub
            Case 1
                fname = scenario & ".obc"
            Case 2
                'tab1 disabled
                Exit Sub
            Case 3
                'tab1 disabled
                Exit Sub
            Case 4
                'tab1 disabled
                Exit Sub
            Case 5
                fname = scenario & ".opm"
        End Select

        ' The editor check comes before the file check, so a missing editor is reported even when
        ' the output file exists.
        If ExternalTextEditorExists Then

            If My.Computer.FileSystem.FileExists(datapath & fname) Then

                DisplayTextFileInEditor(datapath & fname)

            Else
                'No detailed full CU output file (*.obc or *.opm) exist
                MyMsgBoxPrompt = "Detailed CU output file (" & fname & ") does not exist. Rerun simulation to output this file."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = Me.Text
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            End If
        Else
            'No external text editor available
            MyMsgBoxPrompt = "Error: no external text editor available. Set-up an external text editor from the Tools menu."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = Me.Text
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
        End If

    End Sub

    ' detailed water budget output
    Sub DetailedWaterBudget_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DetailedWaterBudget.Click
        ' The three water budget handlers differ only in extension (.dwb, .4wb, .swb) and message
        ' text. scenario_open enables their menu items only for iwatsup 1, 2 or 4.
        Dim fname As String
        fname = scenario & ".dwb"


        If ExternalTextEditorExists Then

            If My.Computer.FileSystem.FileExists(datapath & fname) Then

                DisplayTextFileInEditor(datapath & fname)

            Else
                MyMsgBoxPrompt = "Detailed Water Budget file (" & fname & ") does not exist. Rerun simulation to output this file."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = Me.Text
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)

            End If
        Else
            'No external text editor available
            MyMsgBoxPrompt = "Error: no external text editor available. Set-up an external text editor from the Tools menu."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = Me.Text
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
        End If

    End Sub
    ' four catagory water budget output
    Sub FourCatWaterBudget_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FourCatWaterBudget.Click
        Dim fname As String

        fname = scenario & ".4wb"

        If ExternalTextEditorExists Then

            If My.Computer.FileSystem.FileExists(datapath & fname) Then

                DisplayTextFileInEditor(datapath & fname)

            Else
                MyMsgBoxPrompt = "Detailed Four Land Category Water Budget file (" & fname & ") does not exist. Rerun simulation to output this file."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = Me.Text
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            End If
        Else
            'No external text editor available
            MyMsgBoxPrompt = "Error: no external text editor available. Set-up an external text editor from the Tools menu."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = Me.Text
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
        End If

    End Sub
    ' scenario water budget output
    Sub ScenarioWaterBudget_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ScenarioWaterBudget.Click
        Dim fname As String

        fname = scenario & ".swb"

        If ExternalTextEditorExists Then

            If My.Computer.FileSystem.FileExists(datapath & fname) Then

                DisplayTextFileInEditor(datapath & fname)

            Else
                MyMsgBoxPrompt = "Scenario Water Budget file (" & fname & ") does not exist. Rerun simulation to output this file."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = Me.Text
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            End If
        Else
            'No external text editor available
            MyMsgBoxPrompt = "Error: no external text editor available. Set-up an external text editor from the Tools menu."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = Me.Text
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
        End If

    End Sub

    ''' <summary>
    ''' Requires crop distribution data for every ioption except 2 and asks before closing other
    ''' open forms. It then closes them and starts statecu.exe with the scenario name from the
    ''' scenario folder, waiting for it to finish.
    ''' </summary>
    Sub mnuRunSimulation_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRunSimulation.Click
        Dim cmd As String
        Dim pid As Integer

        If ioption <> 2 Then
            ' With no crop distribution file, the crop distribution form is shown modelessly and
            ' the run stops; the user must start the run again after supplying the data.
            If cdsfile = "" Then
                MsgBox("Crop distribution data must be supplied.")
                frmCDS2.Show()
                Exit Sub
            End If
        End If

        ' This window is itself in OpenForms, so a count above 1 means at least one other form is
        ' open.
        If My.Application.OpenForms.Count > 1 Then
            MyMsgBoxTitle = "Warning!"
            MyMsgBoxPrompt = "The system indicates that some forms may still be open. All open forms are closed before running a simulation. To avoid losing data, you should close all forms and save data before running a simulation.  Are you sure you want to run the StateCU simulation model?"
            MyMsgBoxStyle = MsgBoxStyle.Question + MsgBoxStyle.YesNo
            If MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        'Unload all forms except main window
        Dim winForm As Form
        ' ToList takes a copy because closing a form removes it from OpenForms, which would
        ' otherwise change the collection during enumeration.
        For Each winForm In My.Application.OpenForms.Cast(Of Form)().ToList()
            If winForm.Tag = Me.Tag Then
            Else
                winForm.Close()
            End If
        Next

        ' The working directory is set to datapath so the bare scenario name on the command line
        ' resolves in the scenario folder; it stays set after the run.
        My.Computer.FileSystem.CurrentDirectory = datapath
        ' With the executable in "C:\CDSS\STATECU\BIN" and scenario "test", cmd becomes
        ' "C:\CDSS\STATECU\BIN\statecu.exe test".
        cmd = My.Application.Info.DirectoryPath & "\" & "statecu.exe " & scenario

        ' irun is set before the run so that the first Paint after Shell returns checks the log.
        irun = 1
        ' Style 1 is AppWinStyle.NormalFocus, and Wait=True blocks this thread until statecu.exe
        ' exits.
        pid = Shell(cmd, 1, True)  ' runs modally on compatible machines...
    End Sub
    ''' <summary>
    ''' When isel is 1, clears Map1 and adds up to five layers in a fixed order (stategis, divgis,
    ''' hydrogis, strucgis, climgis), skipping any with an empty name. It then makes the climate
    ''' list active and shows the map panels. The menus and Command1 at the end are enabled whether
    ''' or not layers were loaded.
    ''' </summary>
    Sub mapload()
        'load specified GIS data files
        If isel = 1 Then
            Map1.Layers.clear()
            Map1._Layers.clear()

            'load gis files
            If stategis <> "" Then
                'need to open gis row 1st (background)
                If Mid$(stategis, 2, 1) = ":" Or Mid$(stategis, 1, 1) = "/" Then
                    slayer.File = stategis
                ElseIf Mid$(gispath, Len(gispath), 1) = "\" Then
                    slayer.File = gispath & stategis
                Else
                    slayer.File = gispath & "\" & stategis
                End If
                slayer.Symbol.Color = ColorConstants.moLightGray
                Map1.Layers.Add(slayer)
            End If
            If divgis <> "" Then
                If Mid$(divgis, 2, 1) = ":" Or Mid$(divgis, 1, 1) = "/" Then
                    ELAYER.File = divgis
                ElseIf Mid$(gispath, Len(gispath), 1) = "\" Then
                    ELAYER.File = gispath & divgis
                Else
                    ELAYER.File = gispath & "\" & divgis
                End If
                ELAYER.Symbol.Color = ColorConstants.moWhite
                Map1.Layers.Add(ELAYER)
            End If
            If hydrogis <> "" Then
                If Mid$(hydrogis, 2, 1) = ":" Or Mid$(hydrogis, 1, 1) = "/" Then
                    rlayer.File = hydrogis
                ElseIf Mid$(gispath, Len(gispath), 1) = "\" Then
                    rlayer.File = gispath & hydrogis
                Else
                    rlayer.File = gispath & "\" & hydrogis
                End If
                rlayer.Symbol.Color = ColorConstants.moBlue
                Map1.Layers.Add(rlayer)
            End If
            If strucgis <> "" Then
                If Mid$(strucgis, 2, 1) = ":" Or Mid$(strucgis, 1, 1) = "/" Then
                    dlayer.File = strucgis
                ElseIf Mid$(gispath, Len(gispath), 1) = "\" Then
                    dlayer.File = gispath & strucgis
                Else
                    dlayer.File = gispath & "\" & strucgis
                End If
                dlayer.Symbol.Color = ColorConstants.moBlack
                dlayer.Symbol.Style = 0
                Map1.Layers.Add(dlayer)
            End If
            If climgis <> "" Then
                'climggis = climate stations (one data layer result for each climate station)

                If Mid$(climgis, 2, 1) = ":" Or Mid$(climgis, 1, 1) = "/" Then
                    layer.File = climgis
                ElseIf Mid$(gispath, Len(gispath), 1) = "\" Then
                    layer.File = gispath & climgis
                Else
                    layer.File = gispath & "\" & climgis
                End If
                layer.Symbol.Color = ColorConstants.moGreen
                layer.Symbol.Style = 2
                Map1.Layers.Add(layer)
            End If


            ' ilists is set to 0 even with no climate layer; in that case only Command2 is
            ' highlighted here, and scenario_open later sets ilists to 1.
            ilists = 0 ' climate station listview currently selected
            If climgis <> "" Then
                Command3.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(14))
                Command2.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(7)) ' transparent (white)

            Else
                Command2.BackColor = System.Drawing.ColorTranslator.FromOle(QBColor(14))
            End If

            Image1.Visible = False ' hide background image
            Map1.Visible = True
            Panel1.Visible = True
            Panel3.Visible = True
        End If
        mnuData.Enabled = True ' input file list
        mnuRun.Enabled = True ' run simulation
        mnuRunSimulation.Enabled = True ' run simulation
        mnuResults.Enabled = True ' results menu item
        Command1.Enabled = True
        Command1.Visible = True
        ' BringToFront puts Command1 above any overlapping control now that the map panels are
        ' visible.
        Command1.BringToFront()

    End Sub

    Sub wbsum_new_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles wbsum_new.Click
        frmWBSum_New.Show()
    End Sub

    ''' <summary>
    ''' The main window is hidden rather than closed while the wizard, opened modelessly, is in use.
    ''' </summary>
    Private Sub CreateNewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateNewToolStripMenuItem.Click

        ' Tables filled by an editor's save or a subset earlier in the session are emptied, so the
        ' wizard writes only what is chosen in it.
        bClearDataTables()
        WizardIntroForm.Show()
        Me.Hide()

    End Sub

    ''' <summary>
    ''' Starts the RCU editor on a blank scenario: file names are cleared, an empty dataset is
    ''' loaded and scenfull is emptied, so no path carries over from an earlier scenario.
    ''' </summary>
    Private Sub EditNewScenarioFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditNewScenarioFileToolStripMenuItem.Click
        Dim bStatus As Boolean

        'Initialize scenario file names to be null
        InitializeScenarioFileNames()

        'Initialize the database and the table
        LoadEmptyRCUDataIntoSourceDataSet()

        scenfull = "" ' fully qualified path to scenario file

        frmRCU2.ShowDialog()
    End Sub

    ''' <summary>
    ''' Loads the chosen RCU file into the source dataset and opens the editor on it with scenfull
    ''' set to that path. If loading fails, only a message is shown and scenfull is left as it was.
    ''' </summary>
    Private Sub EditExistingScenarioFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditExistingScenarioFileToolStripMenuItem.Click

        Dim bStatus As Boolean

        'Limit selection to rcu files
        CommonDialog1Open.Filter = "Response (*.rcu)|*.rcu|All Files (*.*)|*.*"

        'Set the filter
        CommonDialog1Open.FilterIndex = 1

        'Initialize the file Name path back to null
        CommonDialog1Open.FileName = ""

        'Set the initial directory (start in the CDSS folder of the installation drive)
        CommonDialog1Open.InitialDirectory = installation_drive_letter & "\CDSS"

        If CommonDialog1Open.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            'Initialize scenario file names to be null
            InitializeScenarioFileNames()

            'Initialize the database and the table
            bStatus = LoadRCUFileIntoSourceDataset(CommonDialog1Open.FileName)

            If bStatus Then

                'Initialize scenario file names to be null
                InitializeScenarioFileNames()
                scenfull = CommonDialog1Open.FileName ' fully qualified path to scenario file

                frmRCU2.ShowDialog()
            Else
                MyMsgBoxPrompt = "Unable to open selected RCU file."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = Me.Text
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            End If
        End If
    End Sub

    Private Sub CloseStateCUScenarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseStateCUScenarioToolStripMenuItem.Click
        initfm_scenario_close()
    End Sub

    Private Sub CreateNewSubsetScenarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateNewSubsetScenarioToolStripMenuItem.Click
        frmCreateNew.ShowDialog()
    End Sub
End Class
