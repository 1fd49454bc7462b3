' Loads a complete scenario. openscen takes the path of an RCU file and calls ReadRCUFile to fill
' the global file-name variables. It then checks that the CCU, CLI, STR, CCH and FD files are
' named and exist, and reads each listed input file, in a fixed order, into module-level arrays,
' counters and tables used by the rest of the program. The control, station and structure files
' come first because every later file is matched against StaID or StrID, and each time-series
' header narrows the shared period intRecBegYr..intRecEndYr. Optional shape-file tables are
' compared with the station and structure lists to fill the form's two list views, and several
' series are copied to scratch files. Option Strict Off lets the many fixed-column text fields be
' assigned straight to numeric globals; any failure shows a message, closes the scenario and
' returns False.
Option Strict Off
Option Explicit On
Partial Module OpenScenario
	'This portion initializes and reads in information from the files listed in the RCU file
	
    Public Function openscen(ByRef filename As String) As Boolean

        ' strString1 holds the current line of whichever file is being read. Each reading loop
        ' reuses it, and the nested reads (replaceable crop names, weighting stations, CDS years)
        ' overwrite it before the outer loop reads again.
        Dim strString1 As String
        ' iflgidz is first indexed by structure number during the structure shape-file check, then
        ' reset and reused by station number for the climate shape-file check. A 1 marks an entry
        ' that matched a shape-file row and a 0 an unmatched one. As a fresh local array it starts
        ' all zero on every call.
        Dim iflgidz(800) As Short 'flags the structures/stations found in the shape file

        ' intit counts the non-comment lines of the CCU file, so the nth such line decides which
        ' field is parsed. In the later readers it only separates the header record (0) from the
        ' data records (1), and it is also reused as the loop counter for the StaLat preset.
        Dim intit, itestchar, ichar As Short 'Used to count string characters
        Dim i, j, l As Short
        Dim iic, strIndex As Short
        Dim RGIS, NGIS As Short
        Dim filename2 As String
        Dim tmpstr As String
        Dim lcount As Short
        Dim n As Short
        Dim strFileTemp As String  'hold temporary file name
        Dim strtempdir As String
        Dim DBSStr As DataSet
        Dim DBSc As DataSet
        Dim PS_select_not, PS_select_count, PS_nexist, PS_ndata As Integer
        Dim PS_list_sta As Short
        Dim strCU_Var1, strCU_Var2 As String
        Dim lblitem1, lblitem2, lblitem3, lblitem4 As String
        Dim lblitem41, lblitem42, lblitemID As String
        Dim inume As Short
        Dim itemp, itemp2 As Short
        Dim year As Short
        Dim iyrt, iyrp, iyrw, iyrs, iyrv As Short
        Dim iflgt, iflgp, iflgw, iflgs, iflgv, iflgc As Short
        Dim iflga As Short
        Dim kyr As Short
        Dim enddcomment As Integer
        Dim ir As Short
        Dim kf, m As Short
        Dim addcom, admcom, dddcom As String

        ' Any runtime error from here on jumps to label 640 at the end. That includes a failed
        ' FileOpen, a CSng or CShort on a blank field, and a negative Mid length. The handler
        ' there reports the file named in openf and returns False. The normal path also reaches
        ' 640, but Err.Number is then 0, so nothing is reported and the True set below is
        ' returned.
        On Error GoTo 640

        'Start error checking for reading input and adding to database
        openscen = True
        ' filename2 builds a '|'-separated list in reading order: first the RCU folder and name,
        ' then every input file as it is opened.
        filename2 = "" 'reset name

        ' The bar is stepped through fixed values (100, 200, 300, 350, 400, 500, 600, 700, 800,
        ' 850, 875) as each group of files is read. It is reset to 0 and hidden at the end of a
        ' successful load.
        initfm.ProgressBar1.Visible = True 'Turn progress bar on
        'use this progress bar to track series of files opening and reading
        initfm.ProgressBar1.Enabled = True
        initfm.ProgressBar1.Value = 0

        ' Both initializers run before ReadRCUFile; the file names tested and opened below are
        ' only examined after that call has run.
        InitializeScenarioFileNames() 'This sub initializes all variables that hold the filenames

        InitializeScenarioVariables()  'This sub initializes all variables that hold the data

        ' RGIS ends as the position of the last separator and NGIS as the position just before
        ' '.rcu'; both start at 0 so a name without separators leaves datapath empty.
        RGIS = 0
        NGIS = 0

        ' RGIS ends up at the last ':', '\' or '/' in the name, so datapath keeps the drive and
        ' folders, trailing separator included.
        For iic = 1 To Len(filename)
            If Mid(filename, iic, 1) = ":" Or Mid(filename, iic, 1) = "\" Or Mid(filename, iic, 1) = "/" Then RGIS = iic
        Next iic

        ' Example for C:\data\run1.rcu: the separator loop leaves RGIS = 8, and InStr finds '.rcu'
        ' at 13 (text compare, so '.RCU' also matches), giving NGIS = 12. datapath becomes
        ' 'C:\data\', scenario = Mid(filename, 9, 4) = 'run1', and rcufile = Mid(filename, 9, 12)
        ' = 'run1.rcu' because that length runs past the end of the string. A name without '.rcu'
        ' gives NGIS = -1, and the negative Mid length raises an error handled at 640.
        NGIS = InStr(1, filename, ".rcu", CompareMethod.Text) - 1 'Search string, starting at 1, the character being searched for, method of comparison
        datapath = Mid(filename, 1, RGIS)

        'Data file will now include the path name for reading in the other input files
        scenfull = filename
        scenario = Mid(filename, RGIS + 1, NGIS - RGIS)
        rcufile = Mid(filename, RGIS + 1, NGIS)

        ' File numbers 1, 2, 4, 5, 13, 14 and 15 are reused by the readers below. FileOpen raises
        ' an error on a number that is still open, so each number is closed before its next use.
        FileClose(1)
        filename2 = filename2 & "|" & datapath & "|" & rcufile

        'Init change flags to no change
        gisflag = 0
        ' All six change flags start at 0 (no change) on every open.
        climflag = 0  'climate not changed
        strucflag = 0  'structure not changed
        divflag = 0 'diversion not changed
        hydroflag = 0 'hydrology not changed
        stateflag = 0 'state file not changed

        ' Both warning labels are hidden here. They are shown again only when a climate (Label1)
        ' or structure (Label2) shape table lacks its required columns.
        initfm.Label1.Visible = False
        initfm.Label2.Visible = False

        'NOTE: Check the Scenario file and open the files
        If ReadRCUFile(scenfull) = False Then
            ' Every fatal check in this function follows the same pattern: set the three message
            ' fields, show a critical MsgBox, call initfm_scenario_close, set the result to False
            ' and leave. Nothing read so far is rolled back.
            MyMsgBoxPrompt = "Error: Failed reading RCU file."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check RCU File"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            initfm_scenario_close()
            openscen = False
            Exit Function
        End If

        ' Runs after the RCU file has been read and before the two list views are cleared for the
        ' shape-file listings below.
        Call process_shape_files()

        ' ListView1 is refilled only from the climate shape table and ListView2 only from the
        ' structure shape table, each only when its shape-file name is set. Otherwise the cleared
        ' view stays empty.
        initfm.ListView1.ListItems.Clear()
        initfm.ListView2.ListItems.Clear()

        initfm.ProgressBar1.Value = 100

        'NOTE:: Begin reading in reserved filename list
        If ReadRESERVEFFile() = False Then
            ' The reserved-filename list is read after the RCU file and before the CCU file. A
            ' failure aborts the load the same way as an RCU failure.
            MyMsgBoxPrompt = "Error: Failed reading Reserved Filenames file."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check Reserved Filenames"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            initfm_scenario_close()
            openscen = False
            Exit Function
        End If

        'initialize replaceable crop types
        strRepCrop(1) = ""
        ' strRepCrop(1..5) is blanked and later filled only when the CCU file lists replaceable
        ' crops. idrain and imiss2 get their defaults here because the CCU reader stops early when
        ' iclim is 0 and never reaches the lines that set them.
        strRepCrop(2) = ""
        strRepCrop(3) = ""
        strRepCrop(4) = ""
        strRepCrop(5) = ""
        idrain = 0
        imiss2 = 0 'default is to be able to rotate all crop patterns
        ' Frees file number 4 before the CCU file is opened on it.
        FileClose(4)

        ' Each of the five required files gets two checks: an empty name and a failed FileExists,
        ' each with its own message naming the file type. Either failure ends the load before any
        ' file is read. FileExists is given the stored name exactly as written.
        If ccufile = "" Then
            MyMsgBoxPrompt = "Error: Control file (CCU) is not defined in RCU file."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check RCU File"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            initfm_scenario_close()
            openscen = False
            Exit Function
        Else
            If My.Computer.FileSystem.FileExists(ccufile) = False Then
                MyMsgBoxPrompt = "Error: Control file (CCU) does not exist as defined in RCU file."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Check RCU File"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                initfm_scenario_close()
                openscen = False
                Exit Function
            End If
        End If

        If clifile = "" Then
            MyMsgBoxPrompt = "Error: Climate station file (CLI) is not defined in RCU file."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check RCU File"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            initfm_scenario_close()
            openscen = False
            Exit Function
        Else
            If My.Computer.FileSystem.FileExists(clifile) = False Then
                MyMsgBoxPrompt = "Error: Climate station file (CLI) does not exist as defined in RCU file."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Check RCU File"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                initfm_scenario_close()
                openscen = False
                Exit Function
            End If
        End If
        If strFile = "" Then
            MyMsgBoxPrompt = "Error: Structure file (STR) is not defined in RCU file."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check RCU File"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            initfm_scenario_close()
            openscen = False
            Exit Function
        Else
            If My.Computer.FileSystem.FileExists(strFile) = False Then
                MyMsgBoxPrompt = "Error: Structure file (STR) does not exist as defined in RCU file."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Check RCU File"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                initfm_scenario_close()
                openscen = False
                Exit Function
            End If
        End If
        If cchfile = "" Then
            MyMsgBoxPrompt = "Error: Crop characteristics file (CCH) is not defined in RCU file."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check RCU File"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            initfm_scenario_close()
            openscen = False
            Exit Function
        Else
            If My.Computer.FileSystem.FileExists(cchfile) = False Then
                MyMsgBoxPrompt = "Error: Crop characteristics file (CCH) does not exist as defined in RCU file."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Check RCU File"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                initfm_scenario_close()
                openscen = False
                Exit Function
            End If
        End If
        If fdfile = "" Then
            MyMsgBoxPrompt = "Error: Frost date file (FD) is not defined in RCU file."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check RCU File"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            initfm_scenario_close()
            openscen = False
            Exit Function
        Else
            If My.Computer.FileSystem.FileExists(fdfile) = False Then
                MyMsgBoxPrompt = "Error: Frost date file (FD) does not exist as defined in RCU file."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Check RCU File"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                initfm_scenario_close()
                openscen = False
                Exit Function
            End If
        End If


        'NOTE:: Begin reading in ccu file
        openf = ccufile
        ' openf is set before each file is opened. The handler at 640 quotes it, so an error is
        ' reported against the file most recently named here.
        filename2 = filename2 & "|" & openf

        ' A name with a drive letter (second character ':') or starting with '/' is opened as given.
        ' Any other name is taken relative to datapath, and a '\' is added only when datapath does not
        ' already end in one. Every input file below is resolved the same way.
        If Mid(ccufile, 2, 1) = ":" Or Mid(ccufile, 1, 1) = "/" Then
            FileOpen(4, ccufile, OpenMode.Input)
        Else
            ' Example: with datapath 'C:\data\' and ccufile 'run1.ccu' the file opened is
            ' 'C:\data\run1.ccu'. A ccufile of 'D:\x.ccu' is opened unchanged, and so is a name
            ' beginning with '/'.
            If Mid(datapath, Len(datapath), 1) = "\" Then
                FileOpen(4, datapath & ccufile, OpenMode.Input)
            Else
                FileOpen(4, datapath & "\" & ccufile, OpenMode.Input)
            End If
        End If

        ' These defaults hold when the CCU file ends before the matching line, or when reading
        ' stops early at an iclim of 0.
        ioption = 0 'initialize if ccu file does not have a value
        iclim = 0
        iwatsup = 0
        ' intit restarts at 0, and the first three counted lines are kept whole in
        ' scencom1..scencom3.
        intit = 0
30:     Do While Not EOF(4)
            ' A '#' line jumps back to the Do header without being counted, so EOF is tested again
            ' before the next read. Comment lines may therefore appear anywhere in the CCU file.
            strString1 = LineInput(4) 'read a line
            If Mid(strString1, 1, 1) = "#" Then GoTo 30
            intit = intit + 1
            If intit = 1 Then
                scencom1 = strString1 'Add 1st comment line to new variable
            ElseIf intit = 2 Then
                scencom2 = strString1 'Add 2nd comment line to new variable
            ElseIf intit = 3 Then
                scencom3 = strString1 'Add 3rd comment line to new variable
            ElseIf intit = 4 Then
                'skip leading blanks, then read the begin and end years (i4)
                itestchar = 1
                Do While Mid(strString1, itestchar, 1) = " "
                    itestchar = itestchar + 1
                Loop
                ' Example: '  1950  2005' skips two blanks, takes '1950', moves to position 7,
                ' skips two more blanks to 9 and takes '2005'. The four-character strings are
                ' converted when assigned to the year globals.
                intInpBegYr = Mid(strString1, itestchar, 4)
                itestchar = itestchar + 4
                Do While Mid(strString1, itestchar, 1) = " "
                    itestchar = itestchar + 1
                Loop
                intInpEndYr = Mid(strString1, itestchar, 4)
            ElseIf intit = 5 Then
                'CU method flag
                ioption = Val(Mid(strString1, 1, 4))
                ' Only ioption 1 and 5 let loading continue. Values 2, 3 and 4 each get their own
                ' message, and any other value is reported as invalid. All four cases end the
                ' load.
                If ioption = 2 Then
                    MyMsgBoxPrompt = "Error: StateCU GUI currently does not support opening 'Other' Scenario datesets (IOPTION=" & ioption & "). Select a different scenario (RCU) file."
                    MyMsgBoxStyle = MsgBoxStyle.Critical
                    MyMsgBoxTitle = "Check CCU File"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    initfm_scenario_close()
                    openscen = False
                    Exit Function
                ElseIf ioption = 3 Then
                    MyMsgBoxPrompt = "Error: StateCU GUI does not support the CU Method Flag in CCU file (IOPTION=" & ioption & "). Please correct or select a new scenario (RCU) file."
                    MyMsgBoxStyle = MsgBoxStyle.Critical
                    MyMsgBoxTitle = "Check CCU File"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    initfm_scenario_close()
                    openscen = False
                    Exit Function
                ElseIf ioption = 4 Then
                    MyMsgBoxPrompt = "Error: StateCU GUI does not support the CU Method Flag in CCU file (IOPTION=" & ioption & "). Please correct or select a new scenario (RCU) file."
                    MyMsgBoxStyle = MsgBoxStyle.Critical
                    MyMsgBoxTitle = "Check CCU File"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    initfm_scenario_close()
                    openscen = False
                    Exit Function
                ElseIf ioption = 1 Or ioption = 5 Then
                    'OK, valid CU method options
                Else
                    MyMsgBoxPrompt = "Error: Invalid CU Method Flag in CCU file (IOPTION=" & ioption & "). Please correct or select a new scenario (RCU) file."
                    MyMsgBoxStyle = MsgBoxStyle.Critical
                    MyMsgBoxTitle = "Check CCU File"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    initfm_scenario_close()
                    openscen = False
                    Exit Function

                End If
            ElseIf intit = 6 Then
                'Effective precipitation method; the method parameters follow the flag on the same line
                iprec = Val(Mid(strString1, 1, 4))
                ' cn(1..3) hold the effective-precipitation parameters read from this line. Under
                ' ioption 1 only methods 0, 1 and 2 are accepted, and all three parameters are
                ' zeroed for them. Any other method aborts with the incompatibility message.
                If ioption = 1 Then
                    If iprec = 0 Then 'No effective precip
                        cn(1) = 0.0
                        cn(2) = 0.0
                        cn(3) = 0.0
                    ElseIf iprec = 1 Then
                        cn(1) = 0.0
                        cn(2) = 0.0
                        cn(3) = 0.0
                    ElseIf iprec = 2 Then
                        cn(1) = 0.0
                        cn(2) = 0.0
                        cn(3) = 0.0
                    Else
                        MyMsgBoxPrompt = "Error:  Incompatible data in CCU file.  Effective precip method " & iprec & " can not be used with CU method " & ioption & "."
                        MyMsgBoxStyle = MsgBoxStyle.Critical
                        MyMsgBoxTitle = "Check CCU File"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        initfm_scenario_close()
                        openscen = False
                        Exit Function
                    End If
                ElseIf ioption = 2 Then
                    ' Under ioption 2 only iprec 0 is accepted. Methods 1 to 5 and any other value
                    ' all give the same incompatibility message and end the load.
                    If iprec = 0 Then 'No effective precip
                        cn(1) = 0.0
                        cn(2) = 0.0
                        cn(3) = 0.0
                    ElseIf iprec = 1 Then
                        MyMsgBoxPrompt = "Error:  Incompatible data in CCU file.  Effective precip method " & iprec & " can not be used with CU method " & ioption & "."
                        MyMsgBoxStyle = MsgBoxStyle.Critical
                        MyMsgBoxTitle = "Check CCU File"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        initfm_scenario_close()
                        openscen = False
                        Exit Function
                    ElseIf iprec = 2 Then
                        MyMsgBoxPrompt = "Error:  Incompatible data in CCU file.  Effective precip method " & iprec & " can not be used with CU method " & ioption & "."
                        MyMsgBoxStyle = MsgBoxStyle.Critical
                        MyMsgBoxTitle = "Check CCU File"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        initfm_scenario_close()
                        openscen = False
                        Exit Function
                    ElseIf iprec = 3 Then
                        MyMsgBoxPrompt = "Error:  Incompatible data in CCU file.  Effective precip method " & iprec & " can not be used with CU method " & ioption & "."
                        MyMsgBoxStyle = MsgBoxStyle.Critical
                        MyMsgBoxTitle = "Check CCU File"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        initfm_scenario_close()
                        openscen = False
                        Exit Function
                    ElseIf iprec = 4 Then
                        MyMsgBoxPrompt = "Error:  Incompatible data in CCU file.  Effective precip method " & iprec & " can not be used with CU method " & ioption & "."
                        MyMsgBoxStyle = MsgBoxStyle.Critical
                        MyMsgBoxTitle = "Check CCU File"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        initfm_scenario_close()
                        openscen = False
                        Exit Function
                    ElseIf iprec = 5 Then
                        MyMsgBoxPrompt = "Error:  Incompatible data in CCU file.  Effective precip method " & iprec & " can not be used with CU method " & ioption & "."
                        MyMsgBoxStyle = MsgBoxStyle.Critical
                        MyMsgBoxTitle = "Check CCU File"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        initfm_scenario_close()
                        openscen = False
                        Exit Function
                    Else
                        MyMsgBoxPrompt = "Error:  Incompatible data in CCU file.  Effective precip method " & iprec & " can not be used with CU method " & ioption & "."
                        MyMsgBoxStyle = MsgBoxStyle.Critical
                        MyMsgBoxTitle = "Check CCU File"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        initfm_scenario_close()
                        openscen = False
                        Exit Function

                    End If
                ElseIf ioption = 3 Then
                    ' Under ioption 3, methods 0 to 2 zero cn(1..3). Methods 3 and 4 read one
                    ' number from column 5 onward into cn(1). Method 5 reads three numbers into
                    ' cn(1..3), and any other method aborts.
                    If iprec = 0 Then 'No effective precip
                        cn(1) = 0.0
                        cn(2) = 0.0
                        cn(3) = 0.0
                    ElseIf iprec = 1 Then
                        cn(1) = 0.0
                        cn(2) = 0.0
                        cn(3) = 0.0
                    ElseIf iprec = 2 Then
                        cn(1) = 0.0
                        cn(2) = 0.0
                        cn(3) = 0.0
                    ElseIf iprec = 3 Then
                        ' The text after the four-character method flag is passed to
                        ' GetOneNumberFromString. A False return ends the load; on success cn(2)
                        ' and cn(3) are zeroed just below.
                        tmpstr = Mid(strString1, 5)
                        If GetOneNumberFromString(tmpstr, cn(1)) = False Then
                            MyMsgBoxPrompt = "Error:  Invalid data in CCU file.  Failed reading effective precip max value for method  " & iprec & "."
                            MyMsgBoxStyle = MsgBoxStyle.Critical
                            MyMsgBoxTitle = "Check CCU File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            initfm_scenario_close()
                            openscen = False
                            Exit Function
                        End If

                        cn(2) = 0.0
                        cn(3) = 0.0
                    ElseIf iprec = 4 Then
                        tmpstr = Mid(strString1, 5)
                        If GetOneNumberFromString(tmpstr, cn(1)) = False Then
                            MyMsgBoxPrompt = "Error:  Invalid data in CCU file.  Failed reading effective precip fractional value for method  " & iprec & "."
                            MyMsgBoxStyle = MsgBoxStyle.Critical
                            MyMsgBoxTitle = "Check CCU File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            initfm_scenario_close()
                            openscen = False
                            Exit Function
                        End If

                        cn(2) = 0.0
                        cn(3) = 0.0
                    ElseIf iprec = 5 Then
                        tmpstr = Mid(strString1, 5)
                        ' Method 5 needs all three parameters on this same line after column 4. If
                        ' GetThreeNumbersFromString returns False, the load stops with a message
                        ' naming the method.
                        If GetThreeNumbersFromString(tmpstr, cn(1), cn(2), cn(3)) = False Then
                            MyMsgBoxPrompt = "Error:  Invalid data in CCU file.  Failed reading the three effective precip parameters for method  " & iprec & "."
                            MyMsgBoxStyle = MsgBoxStyle.Critical
                            MyMsgBoxTitle = "Check CCU File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            initfm_scenario_close()
                            openscen = False
                            Exit Function
                        End If
                    Else
                        MyMsgBoxPrompt = "Error:  Incompatible data in CCU file.  Effective precip method " & iprec & " can not be used with CU method " & ioption & "."
                        MyMsgBoxStyle = MsgBoxStyle.Critical
                        MyMsgBoxTitle = "Check CCU File"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        initfm_scenario_close()
                        openscen = False
                        Exit Function

                    End If

                ElseIf ioption = 4 Then
                    ' ioption 4 follows exactly the same method table as ioption 3.
                    If iprec = 0 Then 'No effective precip
                        cn(1) = 0.0
                        cn(2) = 0.0
                        cn(3) = 0.0
                    ElseIf iprec = 1 Then
                        cn(1) = 0.0
                        cn(2) = 0.0
                        cn(3) = 0.0
                    ElseIf iprec = 2 Then
                        cn(1) = 0.0
                        cn(2) = 0.0
                        cn(3) = 0.0
                    ElseIf iprec = 3 Then
                        tmpstr = Mid(strString1, 5)
                        If GetOneNumberFromString(tmpstr, cn(1)) = False Then
                            MyMsgBoxPrompt = "Error:  Invalid data in CCU file.  Failed reading effective precip max value for method  " & iprec & "."
                            MyMsgBoxStyle = MsgBoxStyle.Critical
                            MyMsgBoxTitle = "Check CCU File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            initfm_scenario_close()
                            openscen = False
                            Exit Function
                        End If

                        cn(2) = 0.0
                        cn(3) = 0.0
                    ElseIf iprec = 4 Then
                        tmpstr = Mid(strString1, 5)
                        If GetOneNumberFromString(tmpstr, cn(1)) = False Then
                            MyMsgBoxPrompt = "Error:  Invalid data in CCU file.  Failed reading effective precip fractional value for method  " & iprec & "."
                            MyMsgBoxStyle = MsgBoxStyle.Critical
                            MyMsgBoxTitle = "Check CCU File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            initfm_scenario_close()
                            openscen = False
                            Exit Function
                        End If

                        cn(2) = 0.0
                        cn(3) = 0.0
                    ElseIf iprec = 5 Then
                        tmpstr = Mid(strString1, 5)
                        If GetThreeNumbersFromString(tmpstr, cn(1), cn(2), cn(3)) = False Then
                            MyMsgBoxPrompt = "Error:  Invalid data in CCU file.  Failed reading the three effective precip parameters for method  " & iprec & "."
                            MyMsgBoxStyle = MsgBoxStyle.Critical
                            MyMsgBoxTitle = "Check CCU File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            initfm_scenario_close()
                            openscen = False
                            Exit Function
                        End If
                    Else
                        MyMsgBoxPrompt = "Error:  Incompatible data in CCU file.  Effective precip method " & iprec & " can not be used with CU method " & ioption & "."
                        MyMsgBoxStyle = MsgBoxStyle.Critical
                        MyMsgBoxTitle = "Check CCU File"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        initfm_scenario_close()
                        openscen = False
                        Exit Function

                    End If
                ElseIf ioption = 5 Then
                    ' ioption 5 also follows the ioption 3 table: 0 to 2 zero the parameters, 3
                    ' and 4 read one value, 5 reads three, and anything else aborts.
                    If iprec = 0 Then 'No effective precip
                        cn(1) = 0.0
                        cn(2) = 0.0
                        cn(3) = 0.0
                    ElseIf iprec = 1 Then
                        cn(1) = 0.0
                        cn(2) = 0.0
                        cn(3) = 0.0
                    ElseIf iprec = 2 Then
                        cn(1) = 0.0
                        cn(2) = 0.0
                        cn(3) = 0.0
                    ElseIf iprec = 3 Then
                        tmpstr = Mid(strString1, 5)
                        If GetOneNumberFromString(tmpstr, cn(1)) = False Then
                            MyMsgBoxPrompt = "Error:  Invalid data in CCU file.  Failed reading effective precip max value for method  " & iprec & "."
                            MyMsgBoxStyle = MsgBoxStyle.Critical
                            MyMsgBoxTitle = "Check CCU File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            initfm_scenario_close()
                            openscen = False
                            Exit Function
                        End If

                        cn(2) = 0.0
                        cn(3) = 0.0
                    ElseIf iprec = 4 Then
                        tmpstr = Mid(strString1, 5)
                        If GetOneNumberFromString(tmpstr, cn(1)) = False Then
                            MyMsgBoxPrompt = "Error:  Invalid data in CCU file.  Failed reading effective precip fractional value for method  " & iprec & "."
                            MyMsgBoxStyle = MsgBoxStyle.Critical
                            MyMsgBoxTitle = "Check CCU File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            initfm_scenario_close()
                            openscen = False
                            Exit Function
                        End If

                        cn(2) = 0.0
                        cn(3) = 0.0
                    ElseIf iprec = 5 Then
                        tmpstr = Mid(strString1, 5)
                        If GetThreeNumbersFromString(tmpstr, cn(1), cn(2), cn(3)) = False Then
                            MyMsgBoxPrompt = "Error:  Invalid data in CCU file.  Failed reading the three effective precip parameters for method  " & iprec & "."
                            MyMsgBoxStyle = MsgBoxStyle.Critical
                            MyMsgBoxTitle = "Check CCU File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            initfm_scenario_close()
                            openscen = False
                            Exit Function
                        End If
                    Else
                        MyMsgBoxPrompt = "Error:  Incompatible data in CCU file.  Effective precip method " & iprec & " can not be used with CU method " & ioption & "."
                        MyMsgBoxStyle = MsgBoxStyle.Critical
                        MyMsgBoxTitle = "Check CCU File"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        initfm_scenario_close()
                        openscen = False
                        Exit Function

                    End If

                Else
                    ' An ioption outside 1 to 5 is reported with its value and ends the load.
                    MyMsgBoxPrompt = "Error:  Invalid data in CCU file.  CU method = " & ioption & "."
                    MyMsgBoxStyle = MsgBoxStyle.Critical
                    MyMsgBoxTitle = "Check CCU File"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    initfm_scenario_close()
                    openscen = False
                    Exit Function

                End If

            ElseIf intit = 7 Then
                'climate option flag
                iclim = Val(Mid(strString1, 1, 4))
                ' With iclim 0 every CCU line after the seventh is ignored. iwatsup, strRepCrop,
                ' idrain and imiss2 keep the defaults set above, and the whole water-supply block
                ' further down is skipped.
                If iclim = 0 Then
                    'no climate options, stop reading the CCU file
                    Exit Do
                End If
            ElseIf intit = 8 Then
                'water supply option
                iwatsup = Val(Mid(strString1, 1, 4))
                ' ISUPLY values 0, 1, 2 and 4 pass through unchanged. 3 and any other value end
                ' the load with a message naming the CCU file.
                Select Case iwatsup
                    Case 0 'unlimited water supply
                    Case 1 'supply limited
                    Case 2 'supply limited with water rights
                    Case 4 'supply limited with ground water
                    Case Else
                        MyMsgBoxPrompt = "Error: Unsupported value of ISUPLY (" & CStr(iwatsup) & ") in CCU file. Valid values are 0 (no water supply), 1 (supply limited), 2 (supply limited with water rights), and 4 (supply limited with ground water). Please edit the CCU file (" & ccufile & ")."
                        MyMsgBoxStyle = MsgBoxStyle.Critical
                        MyMsgBoxTitle = "Check CCU File"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        initfm_scenario_close()
                        openscen = False
                        Exit Function
                End Select
            ElseIf intit = 9 Then
                ' inpsum is taken from columns 1-4 with Val, so a blank or non-numeric field gives
                ' 0 instead of an error.
                inpsum = Val(Mid(strString1, 1, 4))
            ElseIf intit = 10 Then
                'soil moisture option; 2 is read as 1 with ipresim set
                ismsw = Val(Mid(strString1, 1, 4))
                ' Example: ismsw 2 is stored as ismsw 1 with ipresim 1, while 0 or 1 set ipresim
                ' 0. Any other value is kept as read, and ipresim is left as it was.
                If ismsw = 0 Or ismsw = 1 Then
                    ipresim = 0
                ElseIf ismsw = 2 Then
                    ipresim = 1
                    ismsw = 1
                End If
            ElseIf intit = 11 Then
                'soil water storage fractions
                is1 = CSng(Mid(strString1, 1, 4))
                ' The three values come from fixed columns 1-4, 6-9 and 11-14. CSng, unlike Val,
                ' raises an error on a blank or non-numeric field, and that error lands at 640.
                is2 = CSng(Mid(strString1, 6, 4))
                is3 = CSng(Mid(strString1, 11, 4))
            ElseIf intit = 12 Then
                'snowmelt method flag
                iprytsm = CShort(Mid(strString1, 1, 4))
            ElseIf intit = 13 Then
                'soil moisture capacity
                ismcar = Val(Mid(strString1, 1, 6))
            ElseIf intit = 14 Then
                'output option; values 10 and above also select the ponded option
                iout1 = Val(GetFirstParameterFromString(strString1))

                ' Example: 12 becomes 2 and 14 becomes 4. Both 4 and 14 also set s4WBStrID from
                ' the same line. Values 0 to 3 pass unchanged, and any other value only shows a
                ' warning and resets iout1 to 0, so loading continues.
                Select Case iout1
                    Case 0
                    Case 1
                    Case 2
                    Case 3
                    Case 10
                        iout1 = iout1 - 10
                    Case 11
                        iout1 = iout1 - 10
                    Case 12
                        iout1 = iout1 - 10
                    Case 13
                        iout1 = iout1 - 10
                    Case 4
                        s4WBStrID = GetFirstParameterFromString(strString1)
                    Case 14
                        iout1 = iout1 - 10
                        s4WBStrID = GetFirstParameterFromString(strString1)
                    Case Else
                        MyMsgBoxPrompt = "Warning: Invalid value for output option (" & iout1 & ").  Should be 0,1,2,3 or 4. The output option has been reset to 0, but can be changed on the Output Options form."
                        MyMsgBoxStyle = MsgBoxStyle.Information
                        MyMsgBoxTitle = "Check the CCU File"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        iout1 = 0
                End Select

            ElseIf intit = 15 Then
                'number of replaceable crop names that follow
                iflood = Val(Mid(strString1, 1, 4))
                ' The iflood crop lines are read here directly, so intit does not count them, and
                ' the next counted line is field 16. Each name is the trimmed first 20 characters.
                ' Comment lines are not skipped inside this inner loop.
                If iflood > 0 Then
                    For strIndex = 1 To iflood
                        strString1 = LineInput(4)
                        strRepCrop(strIndex) = Trim(Mid(strString1, 1, 20))
                    Next strIndex
                End If
            ElseIf intit = 16 Then
                'direct diversion calibration flag
                iddc = Val(Mid(strString1, 1, 4))
            ElseIf intit = 17 Then
                'daily option flag
                idaily = Val(Mid(strString1, 1, 4))
                ' Example: iwatsup 2 with idaily 0 leaves idaily = 5 in memory; the CCU file on
                ' disk is not changed here.
                If idaily = 0 And (iwatsup = 2 Or iwatsup = 3) Then
                    idaily = 5 'daily option required with water rights; does not write back to file
                End If
            ElseIf intit = 18 Then
                ' iwrad receives the raw 11-character text; it is converted on assignment.
                iwrad = Mid(strString1, 1, 11)
            ElseIf intit = 19 Then
                ' CShort raises an error on a blank or non-numeric field, both here and for
                ' imiss2, and that error is handled at 640.
                idrain = CShort(Mid(strString1, 1, 4))
            ElseIf intit = 20 Then
                imiss2 = CShort(Mid(strString1, 1, 4)) 'missing data flag
            Else
                ' After the twentieth counted line the loop ends, and any further CCU lines are
                ' ignored.
                Exit Do
            End If
        Loop

36:     FileClose(4) 'closes ccu file
        initfm.ProgressBar1.Value = 200

        'NOTE:: Begin reading clifile
        'Get the station id and name from the climate file.
        NumSta = 0
        ' NumSta and NumStr count the station and structure records. They bound every matching
        ' loop below, so the CLI and STR files must be read before any series file.
        NumStr = 0
        openf = clifile
        filename2 = filename2 & "|" & openf
        'Load the climate file without geographic data
        If Mid(clifile, 2, 1) = ":" Or Mid(clifile, 1, 1) = "/" Then
            FileOpen(4, clifile, OpenMode.Input)
        Else
            If Mid(datapath, Len(datapath), 1) = "\" Then
                FileOpen(4, datapath & clifile, OpenMode.Input)
            Else
                FileOpen(4, datapath & "\" & clifile, OpenMode.Input)
            End If
        End If

        ' StaLat(1..800) is preset to '-999', so slots beyond the stations read below keep that
        ' value.
        For intit = 1 To 800 'initialize the location to null
            StaLat(intit) = "-999"
        Next
40:     Do While Not EOF(4)
            strString1 = LineInput(4) 'Read a line
            If Mid(strString1, 1, 1) = "#" Then GoTo 40
            ' Each non-comment line is one station in fixed columns: StaID 1-12, StaLat 14-18,
            ' StaElev 19-27, StaLoc1 30-49, StaLoc2 50-57, StaName 60-83, StaHt1 84-89 and StaHt2
            ' 90-95. Fields are kept untrimmed, so later ID comparisons include any padding.
            NumSta = NumSta + 1 'Increase the number of climate stations
            StaID(NumSta) = Mid(strString1, 1, 12)
            StaName(NumSta) = Mid(strString1, 60, 24)
            ' Sta_IDName joins the 12-character ID with the 24-character name, so on a full-length
            ' line the ID fills its first 12 characters.
            Sta_IDName(NumSta) = Mid(strString1, 1, 12) & Mid(strString1, 60, 24)
            StaLat(NumSta) = Mid(strString1, 14, 5)
            StaElev(NumSta) = Mid(strString1, 19, 9)
            StaLoc1(NumSta) = Mid(strString1, 30, 20)
            StaLoc2(NumSta) = Mid(strString1, 50, 8)
            StaHt1(NumSta) = Mid(strString1, 84, 6)
            StaHt2(NumSta) = Mid(strString1, 90, 6)
        Loop
42:     FileClose(4) 'Close the file

        initfm.ProgressBar1.Value = 300

        'NOTE:: Begin reading strucfile
        'Load the structure file without geographic data
        openf = strFile
        ' The structure file is read on number 5, with the same path rule as the CCU file.
        filename2 = filename2 & "|" & openf
        If Mid(strFile, 2, 1) = ":" Or Mid(strFile, 1, 1) = "/" Then
            FileOpen(5, strFile, OpenMode.Input)
        Else
            If Mid(datapath, Len(datapath), 1) = "\" Then
                FileOpen(5, datapath & strFile, OpenMode.Input)
            Else
                FileOpen(5, datapath & "\" & strFile, OpenMode.Input)
            End If
        End If

        ' StrLat is preset like StaLat. The 800-by-5 weighting arrays are blanked, so a structure
        ' with fewer than five weights has empty trailing slots.
        For itestchar = 1 To 800 'initialize the location to null
            StrLat(itestchar) = "-999"
        Next
        For itestchar = 1 To 800
            For ichar = 1 To 5
                WtdClimID(itestchar, ichar) = ""
                TmpWt(itestchar, ichar) = ""
                PptWt(itestchar, ichar) = ""
            Next
        Next


50:     Do While Not EOF(5)
            strString1 = LineInput(5) 'Read a line
            If Mid(strString1, 1, 1) = "#" Then GoTo 50
            ' Structure records use the station layout for columns 1-83. NumWts comes from 84-87
            ' and StrSoil from 88-95.
            NumStr = NumStr + 1 'Increase the number of structures
            StrID(NumStr) = Mid(strString1, 1, 12)
            StrName(NumStr) = Mid(strString1, 60, 24)
            Str_IDName(NumStr) = Mid(strString1, 1, 12) & Mid(strString1, 60, 24)
            StrLat(NumStr) = Mid(strString1, 14, 5)
            StrElev(NumStr) = Mid(strString1, 19, 9)
            StrLoc1(NumStr) = Mid(strString1, 30, 20)
            StrLoc2(NumStr) = Mid(strString1, 50, 8)
            NumWts(NumStr) = Mid(strString1, 84, 4)
            StrSoil(NumStr) = Mid(strString1, 88, 8)
            'A maximum of 5 weighting climate stations per structure is supported
            If NumWts(NumStr) > 5 Then
                ' More than five weighting stations would overrun the second dimension of the
                ' weighting arrays, so the load stops, closing file 5 first.
                MyMsgBoxPrompt = "Error:  More than 5 climate stations have been specified in the *.str file for weighting.  A maximum of 5 stations can be used."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Check STR File"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                FileClose(5)
                initfm_scenario_close()
                openscen = False
                Exit Function
            End If
            ' The next NumWts lines belong to this structure and are read without the '#' check:
            ' station ID 1-12, TmpWt 14-18, PptWt 19-27, and trimmed adjustments 28-36 and 37-45.
            ' Example: NumWts 2 consumes two lines, then the Do loop reads the next structure
            ' record.
            For lcount = 1 To NumWts(NumStr)
                strString1 = LineInput(5) 'Read a line
                WtdClimID(NumStr, lcount) = Mid(strString1, 1, 12)
                TmpWt(NumStr, lcount) = Mid(strString1, 14, 5)
                PptWt(NumStr, lcount) = Mid(strString1, 19, 9)
                OroTmpAdj(NumStr, lcount) = Trim(Mid(strString1, 28, 9))
                OroPptAdj(NumStr, lcount) = Trim(Mid(strString1, 37, 9))
            Next lcount
        Loop
52:     FileClose(5) 'Close the file

        ' 350 marks the STR file as done; the structure shape table, if named, moves the bar to
        ' 400.
        initfm.ProgressBar1.Value = 350

        'NOTE::  Begin reading in strgis file
        If strucgis = "" Then
        Else
            'Check the structure dBase file against the StrID/StrName
            strFileTemp = ""
            ' The shape-file name carries no extension; ".dbf" is added. Names without a drive
            ' letter or a leading '/' are taken relative to gispath.
            If Mid(strucgis, 2, 1) = ":" Or Mid(strucgis, 1, 1) = "/" Then
                strFileTemp = strucgis & ".dbf"
            Else
                If Mid(gispath, Len(gispath), 1) = "\" Then
                    strFileTemp = gispath & strucgis & ".dbf"
                Else
                    strFileTemp = gispath & "\" & strucgis & ".dbf"
                End If
            End If

            ' ListView2 is cleared again, and items are only appended afterwards, so each item's
            ' position equals the Tag it is given.
            initfm.ListView2.ListItems.Clear()

            ' The .dbf is copied beside itself as s_t_r__.dbf, overwriting any earlier copy. Only
            ' the copy is loaded, and it is deleted once the list is built.
            With My.Computer.FileSystem
                'Check for the structure file
                If .FileExists(strFileTemp) Then
                    'Copy the file so that the dbase dataset can be linked
                    strtempdir = .GetFileInfo(strFileTemp).DirectoryName & "\s_t_r__.dbf"
                    .CopyFile(strFileTemp, strtempdir, True)

                    DBSStr = New DataSet
                    ' If dbf_load_into_dataset returns False, nothing is listed, str_sync_ok is
                    ' not set here, and the copy is still deleted.
                    If dbf_load_into_dataset(strtempdir, DBSStr) Then

                        With DBSStr
                            'Checks that the information needed for synchronization is in this table
                            If .Tables.Count = 1 Then
                                With .Tables(0)
                                    ' DataColumnCollection returns Nothing for a missing column
                                    ' name, so if any of the three columns is absent the fallback
                                    ' listing is used.
                                    If .Columns("ID_LABEL6") Is Nothing Or .Columns("ID_LABEL7") Is Nothing Or .Columns("NAME") Is Nothing Then
                                        str_sync_ok = False
                                        initfm.Label2.Visible = True 'Do this when labels are not found in DBF file
                                        'Tell the user what is happening
                                        MyMsgBoxPrompt = "Warning: Incompatible structure shape file format. 'ID_LABEL6', 'ID_LABEL7' and 'NAME' are required fields in DBF.  Structure list will not synchronize with map correctly."
                                        MyMsgBoxStyle = MsgBoxStyle.Information
                                        MyMsgBoxTitle = "Check the structure shape file."
                                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)

                                        ' Fallback: iflgidz is still all zero at this point, so
                                        ' every STR structure is listed with a '-' prefix and its
                                        ' ID in the second column. divno gets the number of items.
                                        PS_select_not = 0
                                        PS_select_count = 0
                                        PS_nexist = 0
                                        PS_ndata = 0
                                        For j = 1 To NumStr
                                            If iflgidz(j) = 0 Then
                                                PS_select_not = PS_select_not + 1
                                                PS_ndata = PS_ndata + 1
                                                strCU_Var1 = Trim(StrID(j))
                                                strCU_Var2 = Trim(StrName(j))
                                                lblitem4 = "-"
                                                ' Item text is prefix + name + '.'. SubItems(1)
                                                ' holds the ID and Tag the 1-based item position,
                                                ' which equals PS_select_not because items are only
                                                ' appended.
                                                initfm.ListView2.ListItems.Add.Default = lblitem4 & strCU_Var2 & "."
                                                initfm.ListView2.ListItems(PS_select_not).SubItems(1) = strCU_Var1
                                                initfm.ListView2.ListItems(PS_select_not).Tag = PS_select_not
                                            End If
                                        Next j

                                        divno = PS_select_not

                                    Else
                                        'Processing can continue, set the flag for later decision
                                        str_sync_ok = True

                                        initfm.Label2.Visible = False
                                        'List the structures of the shape file and mark those found in the structure file
                                        PS_select_not = 0
                                        PS_select_count = 0
                                        PS_nexist = 0
                                        PS_ndata = 0
                                        ' Normal path: one item per shape-file row, in row order.
                                        ' '+' means the row matched a structure and shows the STR
                                        ' ID and name. '*' means no structure matched and shows
                                        ' the row's ID_LABEL7 and NAME.
                                        For Each row As DataRow In .Rows
                                            PS_select_not = PS_select_not + 1
                                            ' j = 0 means no match. The inner loop never stops
                                            ' early, so when several structures match one row, the
                                            ' last one wins.
                                            j = 0
                                            lblitem41 = Trim(row.Item("ID_LABEL6").ToString)
                                            lblitem42 = Trim(row.Item("ID_LABEL7").ToString)
                                            lblitem3 = Trim(row.Item("NAME").ToString)
                                            For l = 1 To NumStr
                                                lblitemID = Trim(Mid(StrID(l), 1, 12))
                                                ' The column compared depends on the trimmed STR ID
                                                ' length. A six-character ID is compared with
                                                ' ID_LABEL6 and any other length with ID_LABEL7.
                                                ' Example: a seven-character ID such as 'ABC1234'
                                                ' must equal ID_LABEL7 exactly.
                                                Select Case Len(lblitemID)
                                                    Case 6
                                                        If lblitemID = lblitem41 Then j = l
                                                    Case 7
                                                        If lblitemID = lblitem42 Then j = l
                                                    Case Else
                                                        If lblitemID = lblitem42 Then j = l
                                                End Select

                                            Next l
                                            If j > 0 Then
                                                PS_select_count = PS_select_count + 1
                                                lblitem1 = Trim(StrID(j))
                                                lblitem2 = Trim(StrName(j))
                                                lblitem4 = "+"
                                                ' Flagging the structure keeps it out of the pass
                                                ' after the rows, which appends only unmatched
                                                ' structures.
                                                iflgidz(j) = 1
                                            Else
                                                PS_nexist = PS_nexist + 1
                                                lblitem1 = lblitem42
                                                lblitem2 = lblitem3
                                                lblitem4 = "*"
                                                iflgidz(j) = 0
                                            End If
                                            initfm.ListView2.ListItems.Add.Default = lblitem4 & lblitem2 & "."
                                            initfm.ListView2.ListItems(PS_select_not).SubItems(1) = lblitem1
                                            initfm.ListView2.ListItems(PS_select_not).Tag = PS_select_not
                                        Next row

                                        'Add the structures that are not in the s_t_r__.dbf file
                                        For j = 1 To NumStr
                                            ' Example: 10 structures and 8 rows, of which 6
                                            ' matched distinct structures. Items 1-8 come from the
                                            ' rows, the 4 structures still flagged 0 become items
                                            ' 9-12 with '-', and divno = 12.
                                            If iflgidz(j) = 0 Then
                                                PS_select_not = PS_select_not + 1
                                                PS_ndata = PS_ndata + 1
                                            End If


                                            If iflgidz(j) = 0 Then
                                                lblitem4 = "-"
                                                lblitem2 = Trim(StrName(j))
                                                lblitem1 = Trim(StrID(j))

                                                initfm.ListView2.ListItems.Add.Default = lblitem4 & lblitem2 & "."
                                                initfm.ListView2.ListItems(PS_select_not).SubItems(1) = lblitem1
                                                initfm.ListView2.ListItems(PS_select_not).Tag = PS_select_not

                                            End If
                                        Next j

                                        divno = PS_select_not

                                    End If
                                End With
                            Else
                                ' A dataset with any number of tables other than one sets
                                ' str_sync_ok to False and lists nothing.
                                str_sync_ok = False
                                .Clear()
                            End If
                            ' The dataset is emptied in every case once listing is done; only the
                            ' list view keeps the result.
                            .Clear()
                        End With
                    End If

                    ' The temporary copy is deleted whether or not the load into the dataset
                    ' succeeded.
                    .DeleteFile(strtempdir)

                Else
                    ' With no .dbf at the computed path, str_sync_ok is False and ListView2 stays
                    ' empty.
                    str_sync_ok = False
                End If

            End With

            ' For the shape table, openf and filename2 are updated only after the table has been
            ' processed.
            openf = strucgis
            filename2 = filename2 & "|" & openf
            initfm.ProgressBar1.Value = 400 'read the GIS file
        End If

69:     initfm.ListView1.Sorted = True
        ' ListView1 is switched to sorted report view here; the climate shape-table block turns
        ' sorting off again before filling it.
        initfm.ListView1.View = ComctlLib.ListViewConstants.lvwReport

        initfm.Command3.Text = "Climate Stations"
        initfm.Command2.Text = "CU Structures"

        'Load tracking variables for sync/scroll checking
        isel = 1
        inst = 0
        inst1 = 0

        ' The series readers below are optional, and an empty name skips a file. The first
        ' non-comment record of each file is a header: start year in columns 7-10, end year in
        ' 22-25, and year type CYR, WYR or IYR in 33-35.
        If tmpfile = "" Then
        Else
            openf = tmpfile
            filename2 = filename2 & "|" & openf
            If Mid(tmpfile, 2, 1) = ":" Or Mid(tmpfile, 1, 1) = "/" Then
                FileOpen(1, tmpfile, OpenMode.Input)
            Else
                If Mid(datapath, Len(datapath), 1) = "\" Then
                    FileOpen(1, datapath & tmpfile, OpenMode.Input)
                Else
                    FileOpen(1, datapath & "\" & tmpfile, OpenMode.Input)
                End If
            End If
            ' inumt counts the data records, one per station line. idcodet(i) stores the record
            ' position of station i's line.
            inumt = 0
            intit = 0
70:         Do While Not EOF(1)
                strString1 = LineInput(1)
                If Mid(strString1, 1, 1) = "#" Then GoTo 70
                If intit = 0 Then
                    'header record with the period of record
                    tmpyb = Val(Mid(strString1, 7, 4))
                    tmpye = Val(Mid(strString1, 22, 4))
                    ' An unrecognized year-type text leaves TmpYrFlg at its previous value.
                    If Mid(strString1, 33, 3) = "CYR" Then
                        TmpYrFlg = 0
                    ElseIf Mid(strString1, 33, 3) = "WYR" Then
                        TmpYrFlg = 1
                    ElseIf Mid(strString1, 33, 3) = "IYR" Then
                        TmpYrFlg = 2
                    End If

                    ' The shared period is the intersection of all headers: the latest start and
                    ' the earliest end win, and 0 means not yet set. Example: a 1950-2005 WYR
                    ' header gives 1951-2004, and against an existing 1950-2000 the result is
                    ' 1951-2000.
                    If (TmpYrFlg = 1) Or (TmpYrFlg = 2) Then 'Water Year or Irrigation Year Record Length is Tyear - 1
                        If intRecBegYr = 0 Then
                            intRecBegYr = tmpyb + 1
                        End If
                        If intRecEndYr = 0 Then
                            intRecEndYr = tmpye - 1
                        End If
                        If (tmpyb + 1) > intRecBegYr Then
                            intRecBegYr = tmpyb + 1
                        End If
                        If (tmpye - 1) < intRecEndYr Then
                            intRecEndYr = tmpye - 1
                        End If
                    Else 'Calendar Year Record Length is Tyear
                        If intRecBegYr = 0 Then
                            intRecBegYr = tmpyb
                        End If
                        If intRecEndYr = 0 Then
                            intRecEndYr = tmpye
                        End If
                        If tmpyb > intRecBegYr Then
                            intRecBegYr = tmpyb
                        End If
                        If tmpye < intRecEndYr Then
                            intRecEndYr = tmpye
                        End If
                    End If

                    intit = 1
                Else
                    ' Every data line is counted, matched or not. The ID in columns 6-17 must
                    ' equal StaID exactly, padding included, and a match jumps straight to the
                    ' next read.
                    inumt = inumt + 1 'Total number of tmp stations
                    For i = 1 To NumSta 'Find the climate station that matches the ID from the file
                        If Mid(strString1, 6, 12) = StaID(i) Then
                            idcodet(i) = inumt
                            GoTo 70
                        End If
                    Next i
                End If
            Loop
        End If
72:     FileClose(1)
        ' inumc starts as the tmp record count; the ppt and fd readers each add one per record
        ' they read.
        inumc = inumt

        initfm.ProgressBar1.Value = 500

        'Open the precipitation file
        If pptfile = "" Then
        Else
            openf = pptfile
            filename2 = filename2 & "|" & openf
            If Mid(pptfile, 2, 1) = ":" Or Mid(pptfile, 1, 1) = "/" Then
                FileOpen(1, pptfile, OpenMode.Input)
            Else
                If Mid(datapath, Len(datapath), 1) = "\" Then
                    FileOpen(1, datapath & pptfile, OpenMode.Input)
                Else
                    FileOpen(1, datapath & "\" & pptfile, OpenMode.Input)
                End If
            End If

            'idcodep() holds the record position of each station in the time series file
            inump = 0
            ' inump counts the precipitation records, and the header is handled exactly as in the
            ' tmp reader.
            intit = 0
80:         Do While Not EOF(1)
                strString1 = LineInput(1)
                If Mid(strString1, 1, 1) = "#" Then GoTo 80
                If intit = 0 Then 'initialize the start and end year for the record
                    pptyb = Val(Mid(strString1, 7, 4))
                    pptye = Val(Mid(strString1, 22, 4))
                    If Mid(strString1, 33, 3) = "CYR" Then
                        PptYrFlg = 0
                    ElseIf Mid(strString1, 33, 3) = "WYR" Then
                        PptYrFlg = 1
                    ElseIf Mid(strString1, 33, 3) = "IYR" Then
                        PptYrFlg = 2
                    End If

                    If (PptYrFlg = 1) Or (PptYrFlg = 2) Then 'Water Year or Irrigation Year Record Length is Tyear - 1
                        If intRecBegYr = 0 Then
                            intRecBegYr = pptyb + 1
                        End If
                        If intRecEndYr = 0 Then
                            intRecEndYr = pptye - 1
                        End If
                        If (pptyb + 1) > intRecBegYr Then
                            intRecBegYr = pptyb + 1
                        End If
                        If (pptye - 1) < intRecEndYr Then
                            intRecEndYr = pptye - 1
                        End If
                    Else 'Calendar Year Record Length is Tyear
                        If intRecBegYr = 0 Then
                            intRecBegYr = pptyb
                        End If
                        If intRecEndYr = 0 Then
                            intRecEndYr = pptye
                        End If
                        If pptyb > intRecBegYr Then
                            intRecBegYr = pptyb
                        End If
                        If pptye < intRecEndYr Then
                            intRecEndYr = pptye
                        End If
                    End If
                    intit = 1
                Else
                    ' Mid returns '' only when the line is shorter than 6 characters. Such a line
                    ' ends the read and closes the file at 82, while a line of spaces is still
                    ' counted.
                    If (Mid(strString1, 6, 12)) = "" Then GoTo 82
                    inump = inump + 1
                    ' Precipitation records are added to inumc, continuing the total started from
                    ' the tmp count.
                    inumc = inumc + 1
                    For i = 1 To NumSta
                        If Mid(strString1, 6, 12) = StaID(i) Then
                            idcodep(i) = inump
                            GoTo 80
                        End If
                    Next i
                End If
            Loop
        End If

82:     FileClose(1)

        'NOTE:: Begin reading in fdfile
        openf = fdfile
        filename2 = filename2 & "|" & openf
        If Mid(fdfile, 2, 1) = ":" Or Mid(fdfile, 1, 1) = "/" Then
            FileOpen(1, fdfile, OpenMode.Input)
        Else
            If Mid(datapath, Len(datapath), 1) = "\" Then
                FileOpen(1, datapath & fdfile, OpenMode.Input)
            Else
                FileOpen(1, datapath & "\" & fdfile, OpenMode.Input)
            End If
        End If

        ' inumf and idcodef follow the tmp and ppt pattern, with one difference: a frost record
        ' naming an unknown station ends the load.
        inumf = 0
        intit = 0
90:     Do While Not EOF(1)
            strString1 = LineInput(1)
            If Mid(strString1, 1, 1) = "#" Then GoTo 90
            If intit = 0 Then

                fdyb = Val(Mid(strString1, 7, 4))
                fdye = Val(Mid(strString1, 22, 4))
                If Mid(strString1, 33, 3) = "CYR" Then
                    fdYrFlg = 0
                ElseIf Mid(strString1, 33, 3) = "WYR" Then
                    fdYrFlg = 1
                ElseIf Mid(strString1, 33, 3) = "IYR" Then
                    fdYrFlg = 2
                End If

                If fdYrFlg = 1 Or fdYrFlg = 2 Then 'Water Year or Irrigation Year Record Length is Tyear - 1
                    If intRecBegYr = 0 Then
                        intRecBegYr = fdyb + 1
                    End If
                    If intRecEndYr = 0 Then
                        intRecEndYr = fdye - 1
                    End If
                    If (fdyb + 1) > intRecBegYr Then
                        intRecBegYr = fdyb + 1
                    End If
                    If (fdye - 1) < intRecEndYr Then
                        intRecEndYr = fdye - 1
                    End If
                Else 'Calendar Year Record Length is Tyear
                    If intRecBegYr = 0 Then
                        intRecBegYr = fdyb
                    End If
                    If intRecEndYr = 0 Then
                        intRecEndYr = fdye
                    End If
                    If fdyb > intRecBegYr Then
                        intRecBegYr = fdyb
                    End If
                    If fdye < intRecEndYr Then
                        intRecEndYr = fdye
                    End If
                End If

                intit = 1
            Else
                ' The same short-line rule as in the precipitation reader ends the frost data
                ' here.
                If (Mid(strString1, 6, 12)) = "" Then GoTo 92
                inumf = inumf + 1
                inumc = inumc + 1
                For i = 1 To NumSta
                    If Mid(strString1, 6, 12) = StaID(i) Then
                        idcodef(i) = inumf
                        GoTo 90
                    End If
                Next i
                'CU processing cannot continue without cli that contains all fd records
                MyMsgBoxPrompt = "Error:  Frost Data File: Found a climate station ( " & Mid(strString1, 6, 12) & " ) that is not in the climate station file.  The current version of the StateCU GUI requires the same climate stations to be in the frost date and climate station files."
                ' This point is reached only when no StaID matched, so every station in the FD
                ' file must also be in the CLI file.
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Check FD File"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                initfm_scenario_close()
                openscen = False
                Exit Function
            End If
        Loop
92:     FileClose(1)

        ' 600 marks the series reads through the FD file as done.
        initfm.ProgressBar1.Value = 600


        'NOTE:: Load Climate Station Dataset into Listview1 for synchronizing map picks and listview
        If climgis = "" Then
        Else
            openf = climgis
            filename2 = filename2 & "|" & openf

            ' iflgidz still holds the structure flags from above, so entries 1..NumSta are reset
            ' before stations are flagged.
            For i = 1 To NumSta
                iflgidz(i) = 0
            Next i

            PS_list_sta = 0
            initfm.ListView1.Sorted = False

            ' The same '.dbf' extension and gispath rule as for the structure shape file.
            If Mid(climgis, 2, 1) = ":" Or Mid(climgis, 1, 1) = "/" Then
                strFileTemp = climgis & ".dbf"
            Else
                If Mid(gispath, Len(gispath), 1) = "\" Then
                    strFileTemp = gispath & climgis & ".dbf"
                Else
                    strFileTemp = gispath & "\" & climgis & ".dbf"
                End If
            End If

            'Get rid of the ListItems before filing the listview box
            initfm.ListView1.ListItems.Clear()

            With My.Computer.FileSystem
                ' The table is copied to c_l_i__.dbf in the same folder, loaded, and the copy
                ' deleted afterwards, exactly as for the structure table.
                If .FileExists(strFileTemp) Then
                    'Copy the file so that the dbase dataset can be linked
                    strtempdir = .GetFileInfo(strFileTemp).DirectoryName & "\c_l_i__.dbf"
                    .CopyFile(strFileTemp, strtempdir, True)

                    DBSc = New DataSet
                    If dbf_load_into_dataset(strtempdir, DBSc) Then
                        With DBSc
                            'Checks that the information needed for synchronization is in this table
                            If .Tables.Count = 1 Then
                                With .Tables(0)
                                    ' A missing STATION_ID or NAME column selects the fallback:
                                    ' every CLI station is listed with '-', and climno1 gets the
                                    ' count.
                                    If .Columns("STATION_ID") Is Nothing Or .Columns("NAME") Is Nothing Then
                                        cli_sync_ok = False
                                        initfm.Label1.Visible = True 'Do not synchronize if columns do not exist

                                        'Tell the user what is happening
                                        MyMsgBoxPrompt = "Warning: Incompatible climate station shape file format. 'STATION_ID' and 'NAME' are required fields in DBF.  Climate station list will not synchronize with map correctly."
                                        MyMsgBoxStyle = MsgBoxStyle.Information
                                        MyMsgBoxTitle = "Check the climate station shape file."
                                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)

                                        PS_select_not = 0
                                        PS_select_count = 0
                                        PS_nexist = 0
                                        PS_ndata = 0
                                        For j = 1 To NumSta

                                            If iflgidz(j) = 0 Then
                                                PS_select_not = PS_select_not + 1
                                                PS_ndata = PS_ndata + 1
                                                strCU_Var1 = Trim(StaID(j))
                                                strCU_Var2 = Trim(StaName(j))
                                                lblitem4 = "-"
                                                initfm.ListView1.ListItems.Add.Default = lblitem4 & strCU_Var2 & "."
                                                initfm.ListView1.ListItems(PS_select_not).SubItems(1) = strCU_Var1
                                                initfm.ListView1.ListItems(PS_select_not).Tag = PS_select_not
                                            End If
                                        Next j

                                        climno1 = PS_select_not

                                    Else
                                        'Processing can continue, set the flag for later decision
                                        cli_sync_ok = True

                                        initfm.Label1.Visible = False 'Turn off label display if sync is ok

                                        PS_select_not = 0
                                        PS_select_count = 0
                                        PS_nexist = 0
                                        PS_ndata = 0

                                        ' Each row is matched to a station whose trimmed ID equals
                                        ' the row's trimmed STATION_ID. The markers, item layout
                                        ' and Tag numbering match the structure listing, and '*'
                                        ' rows show STATION_ID and NAME.
                                        For Each row As DataRow In .Rows
                                            PS_select_not = PS_select_not + 1
                                            j = 0

                                            lblitem41 = Trim(row.Item("STATION_ID").ToString)
                                            lblitem3 = Trim(row.Item("NAME").ToString)
                                            For l = 1 To NumSta
                                                strCU_Var1 = Trim(Mid(StaID(l), 1, 12))
                                                inume = Len(strCU_Var1)
                                                If inume = 4 Then
                                                    If strCU_Var1 = lblitem41 Then j = l
                                                Else
                                                    If strCU_Var1 = lblitem41 Then j = l
                                                End If
                                            Next l
                                            ' As in the structure listing, the last matching
                                            ' station wins.
                                            If j > 0 Then
                                                PS_select_count = PS_select_count + 1
                                                lblitem1 = Trim(StaID(j))
                                                lblitem2 = Trim(StaName(j))
                                                lblitem4 = "+"
                                                iflgidz(j) = 1
                                            Else
                                                PS_nexist = PS_nexist + 1
                                                lblitem1 = lblitem41
                                                lblitem2 = lblitem3
                                                lblitem4 = "*"
                                                iflgidz(j) = 0
                                            End If

                                            initfm.ListView1.ListItems.Add.Default = lblitem4 & lblitem2 & "."
                                            initfm.ListView1.ListItems(PS_select_not).SubItems(1) = lblitem1
                                            initfm.ListView1.ListItems(PS_select_not).Tag = PS_select_not

                                        Next row

                                        'Add the stations that are not in the c_l_i__.dbf file
                                        For j = 1 To NumSta
                                            ' Stations that no row matched are appended with '-',
                                            ' and climno1 ends as the total number of items.
                                            If iflgidz(j) = 0 Then
                                                PS_select_not = PS_select_not + 1
                                                PS_ndata = PS_ndata + 1
                                            End If


                                            If iflgidz(j) = 0 Then
                                                lblitem4 = "-"
                                                lblitem2 = Trim(StaName(j))
                                                lblitem1 = Trim(StaID(j))

                                                initfm.ListView1.ListItems.Add.Default = lblitem4 & lblitem2 & "."
                                                initfm.ListView1.ListItems(PS_select_not).SubItems(1) = lblitem1
                                                initfm.ListView1.ListItems(PS_select_not).Tag = PS_select_not

                                            End If
                                        Next j

                                        climno1 = PS_select_not


                                    End If
                                End With
                            Else
                                ' A dataset with any number of tables other than one sets
                                ' cli_sync_ok to False and lists nothing.
                                cli_sync_ok = False
                                'Clear the dataset if it contains too many tables
                                DBSc.Clear()
                            End If
                            DBSc.Clear()
                        End With
                    End If

                    .DeleteFile(strtempdir)

                Else
                    cli_sync_ok = False
                End If
            End With

            ' climno takes the combined record count of the tmp, ppt and fd files. It is set only
            ' when a climate shape file is named.
            climno = inumc 'Set equal
        End If

        'NOTE: Read cds file
109:    initfm.ProgressBar1.Value = 700
        ' No empty-name check is made for cdsfile before it is opened.
        openf = cdsfile
        filename2 = filename2 & "|" & openf
        If Mid(cdsfile, 2, 1) = ":" Or Mid(cdsfile, 1, 1) = "/" Then
            FileOpen(1, cdsfile, OpenMode.Input)
        Else
            If Mid(datapath, Len(datapath), 1) = "\" Then
                FileOpen(1, datapath & cdsfile, OpenMode.Input)
            Else
                FileOpen(1, datapath & "\" & cdsfile, OpenMode.Input)
            End If
        End If

110:    Do While Not EOF(1)
            ' The outer Do runs at most once: after the header and all data, the code jumps to 112
            ' and closes the file.
            strString1 = LineInput(1)
            If Mid(strString1, 1, 1) = "#" Then GoTo 110
            cdsyb = Val(Mid(strString1, 7, 4))
            cdsye = Val(Mid(strString1, 22, 4))
            ' Unlike the other readers, an unknown year type here falls back to calendar year (0).
            cdsYearType = Mid(strString1, 33, 3)
            Select Case cdsYearType
                Case "CYR"
                    cdsYrFlg = 0
                Case "WYR"
                    cdsYrFlg = 1
                Case "IYR"
                    cdsYrFlg = 2
                Case Else
                    cdsYrFlg = 0
            End Select

            ' The first data line sets itemp, the first year, and is structure 1. Its ID from
            ' columns 6-17 goes to StrCDSIDName(1) and its value from columns 36-45 to
            ' StrCDSAcreage(1, 1).
            strString1 = LineInput(1)
            itemp = Val(Mid(strString1, 1, 4))
            cdsNumStr = 1
            StrCDSIDName(cdsNumStr) = Mid(strString1, 6, 12)
            StrCDSAcreage(cdsNumStr, 1) = CSng(Val(Mid(strString1, 36, 10)))
            'Read the structures of the first year
111:
            ' If the data stops within its first year, the remaining data reads are skipped and
            ' the header period is applied at 114.
            If EOF(1) Then GoTo 114
            strString1 = LineInput(1)
            ' In the data part, lines beginning with a blank are skipped. Each line with year
            ' itemp adds the next structure of the first year, so cdsNumStr ends as the number of
            ' structures listed for that year.
            If Mid(strString1, 1, 1) = " " Then GoTo 111
            If Val(Mid(strString1, 1, 4)) = itemp Then
                cdsNumStr = cdsNumStr + 1
                StrCDSIDName(cdsNumStr) = Mid(strString1, 6, 12)
                StrCDSAcreage(cdsNumStr, 1) = CSng(Val(Mid(strString1, 36, 10)))
                GoTo 111
            End If
            ' The first line of a different year is stored as structure 1 of year column 2 without
            ' checking its ID. Every later year must therefore list its structures in the first
            ' year's order.
            StrCDSAcreage(1, 2) = CSng(Val(Mid(strString1, 36, 10)))
            year = itemp
            ' itemp2 is the structure's position within the current year. year holds the previous
            ' year, so that a change of year can be detected.
            itemp2 = 2
113:        Do While Not EOF(1)
                strString1 = LineInput(1)
                If Mid(strString1, 1, 1) = " " Then GoTo 113
                inume = Val(Mid(strString1, 1, 4))
                ' Example with cdsyb 1950 and three structures: the 1951 lines fill rows 1-3 of
                ' column 2. The first 1952 line gives inume - year = 2, so itemp2 resets to 1,
                ' year becomes 1951, and the value lands in StrCDSAcreage(1, 3).
                If inume - year > 1 Then
                    itemp2 = 1
                    year = inume - 1
                End If
                ' The column is inume - cdsyb + 1, so 1951 with cdsyb 1950 is column 2.
                StrCDSAcreage(itemp2, inume - cdsyb + 1) = CSng(Val(Mid(strString1, 36, 10)))
                itemp2 = itemp2 + 1

            Loop
114:
            ' The header years enter the shared-period intersection once, after the data has been
            ' read.
            If cdsYrFlg = 1 Or cdsYrFlg = 2 Then 'Water Year or Irrigation Year Record Length is Tyear - 1
                If intRecBegYr = 0 Then
                    intRecBegYr = cdsyb + 1
                End If
                If intRecEndYr = 0 Then
                    intRecEndYr = cdsye - 1
                End If
                If (cdsyb + 1) > intRecBegYr Then
                    intRecBegYr = cdsyb + 1
                End If
                If (cdsye - 1) < intRecEndYr Then
                    intRecEndYr = cdsye - 1
                End If
            Else 'Calendar Year Record Length is Tyear
                If intRecBegYr = 0 Then
                    intRecBegYr = cdsyb
                End If
                If intRecEndYr = 0 Then
                    intRecEndYr = cdsye
                End If
                If cdsyb > intRecBegYr Then
                    intRecBegYr = cdsyb
                End If
                If cdsye < intRecEndYr Then
                    intRecEndYr = cdsye
                End If
            End If
            GoTo 112
        Loop
112:    FileClose(1)
        ' 800 marks the CDS file as read.
        initfm.ProgressBar1.Value = 800

        'Read maximum temperature data file
        If tmxfile = "" Then
        Else
            openf = tmxfile
            filename2 = filename2 & "|" & openf
            If Mid(tmxfile, 2, 1) = ":" Or Mid(tmxfile, 1, 1) = "/" Then
                FileOpen(2, tmxfile, OpenMode.Input)
            Else
                If Mid(datapath, Len(datapath), 1) = "\" Then
                    FileOpen(2, datapath & tmxfile, OpenMode.Input)
                Else
                    FileOpen(2, datapath & "\" & tmxfile, OpenMode.Input)
                End If
            End If

            ' Data lines, cut to 280 characters, are copied to the scratch file 'temptmx'. The
            ' relative name places it in the process's current directory, and OpenMode.Output
            ' rewrites it on every load.
            FileOpen(13, "temptmx", OpenMode.Output)

            ' tmxnum counts the distinct station IDs before the first ID repeats, and tmxnumt
            ' counts all data lines. iflga becomes 1 at that repeat and stops the ID collection.
            tmxnum = 0
            tmxnumt = 0
            iflga = 0
            intit = 0
            iflgt = 0

330:        Do While Not EOF(2)
                strString1 = LineInput(2)
                If Mid(strString1, 1, 1) = "#" Then GoTo 330
                If intit = 0 Then
                    tmxcom = Left(strString1, 40) 'Get the header line
                    tmxmb = Val(Mid(strString1, 1, 5))
                    tmxyb = Val(Mid(strString1, 7, 4))
                    tmxme = Val(Mid(strString1, 19, 2))
                    tmxye = Val(Mid(strString1, 22, 4))
                    ' Only 'WYR' is treated specially. CYR, IYR or any other text is treated as
                    ' calendar year for the period range.
                    If Mid(strString1, 33, 3) = "WYR" Then
                        tmxwyr = 1
                    Else
                        tmxwyr = 0
                    End If

                    If tmxwyr = 1 Then
                        If intRecBegYr = 0 Then
                            intRecBegYr = tmxyb + 1
                        End If
                        If intRecEndYr = 0 Then
                            intRecEndYr = tmxye - 1
                        End If
                        If (tmxyb + 1) > intRecBegYr Then
                            intRecBegYr = tmxyb + 1
                        End If

                        If (tmxye - 1) < intRecEndYr Then
                            intRecEndYr = tmxye - 1
                        End If
                    Else
                        If intRecBegYr = 0 Then
                            intRecBegYr = tmxyb
                        End If
                        If intRecEndYr = 0 Then
                            intRecEndYr = tmxye
                        End If
                        If tmxyb > intRecBegYr Then
                            intRecBegYr = tmxyb
                        End If

                        If tmxye < intRecEndYr Then
                            intRecEndYr = tmxye
                        End If
                    End If
                    intit = 1
                Else

                    ' iyrt takes Val of columns 1-4 of the first data line. While later lines keep
                    ' that value, year is updated from columns 5-8; the first different value sets
                    ' iflgt to 2 and stops the updates.
                    If iflgt = 0 Then
                        iyrt = Val(Left(strString1, 4))
                        iflgt = 1
                    End If

                    If iflgt = 1 And iyrt = Val(Left(strString1, 4)) Then
                        iyrt = Val(Left(strString1, 4))
                        year = Val(Mid(strString1, 5, 4))
                    Else
                        iflgt = 2
                    End If
                    tmxnumt = tmxnumt + 1
                    ' Example: data lines for stations A, B, C, then A again. tmxnum reaches 3,
                    ' each ID maps through idcodetmx to its CLI index, and the second A sets
                    ' iflga, so later IDs are no longer looked up.
                    If tmxnum = 0 And iflga = 0 Then
                        tmxnum = 1
                        tmxID(tmxnum) = Mid(strString1, 10, 12)
                        For i = 1 To NumSta
                            If tmxID(tmxnum) = StaID(i) Then
                                idcodetmx(i) = tmxnum
                                GoTo 331
                            End If
                        Next i
                        'The temperature data file must completely index the stations in the climate input file
                        MyMsgBoxPrompt = "Error:  Found climate station ID in TMX data file (" & tmxID(tmxnum) & ") that is not in the CLI file."
                        ' An ID missing from the CLI file only shows a message. Reading continues,
                        ' and the line still falls through to the scratch-file write.
                        MyMsgBoxStyle = MsgBoxStyle.Critical
                        MyMsgBoxTitle = "Check TMX File"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    ElseIf iflga = 0 Then
                        If Mid(strString1, 10, 12) = tmxID(1) Then
                            iflga = 1
                        Else
                            tmxnum = tmxnum + 1
                            tmxID(tmxnum) = Mid(strString1, 10, 12)
                            For i = 1 To NumSta
                                If tmxID(tmxnum) = StaID(i) Then
                                    idcodetmx(i) = tmxnum
                                    GoTo 331
                                End If
                            Next i
                            MyMsgBoxPrompt = "Error:  Found climate station ID in TMX data file (" & tmxID(tmxnum) & ") that is not in the CLI file."
                            MyMsgBoxStyle = MsgBoxStyle.Critical
                            MyMsgBoxTitle = "Check TMX File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        End If
                    End If
331:                PrintLine(13, Left(strString1, 280))
                End If
            Loop

        End If

        'Close the files
332:    FileClose(2)
        ' File 13 is closed after each scratch copy, so the next reader can reopen it under a new
        ' scratch name.
        FileClose(13)

        'NOTE:: TMN (Temperature minimum) file
        If tmnfile = "" Then
        Else
            ' The TMN reader repeats the TMX steps with the tmn variables, idcodetmn and the
            ' scratch file 'temptmn'.
            openf = tmnfile
            filename2 = filename2 & "|" & openf
            If Mid(tmnfile, 2, 1) = ":" Or Mid(tmnfile, 1, 1) = "/" Then
                FileOpen(2, tmnfile, OpenMode.Input)
            Else
                If Mid(datapath, Len(datapath), 1) = "\" Then
                    FileOpen(2, datapath & tmnfile, OpenMode.Input)
                Else
                    FileOpen(2, datapath & "\" & tmnfile, OpenMode.Input)
                End If
            End If

            FileOpen(13, "temptmn", OpenMode.Output)

            tmnnum = 0
            tmnnumt = 0
            iflga = 0
            intit = 0
            iflgt = 0

340:        Do While Not EOF(2)
                strString1 = LineInput(2)
                If Mid(strString1, 1, 1) = "#" Then GoTo 340
                If intit = 0 Then
                    tmncom = Left(strString1, 40)
                    tmnmb = Val(Mid(strString1, 1, 5))
                    tmnyb = Val(Mid(strString1, 7, 4))
                    tmnme = Val(Mid(strString1, 19, 2))
                    tmnye = Val(Mid(strString1, 22, 4))

                    If Mid(strString1, 33, 3) = "WYR" Then
                        tmnwyr = 1
                    Else
                        tmnwyr = 0
                    End If

                    If tmnwyr = 1 Then
                        If intRecBegYr = 0 Then
                            intRecBegYr = tmnyb + 1
                        End If
                        If intRecEndYr = 0 Then
                            intRecEndYr = tmnye - 1
                        End If
                        If tmnyb + 1 > intRecBegYr Then
                            intRecBegYr = tmnyb + 1
                        End If

                        If (tmnye - 1) < intRecEndYr Then
                            intRecEndYr = tmnye - 1
                        End If
                    Else
                        If intRecBegYr = 0 Then
                            intRecBegYr = tmnyb
                        End If
                        If intRecEndYr = 0 Then
                            intRecEndYr = tmnye
                        End If
                        If tmnyb > intRecBegYr Then
                            intRecBegYr = tmnyb
                        End If

                        If tmnye < intRecEndYr Then
                            intRecEndYr = tmnye
                        End If
                    End If
                    intit = 1
                Else
                    ' iyrt and iflgt are reused from the TMX pass; they were reset above, so this
                    ' pass tracks its own first-line value.
                    If iflgt = 0 Then
                        iyrt = Val(Left(strString1, 4))
                        iflgt = 1
                    End If

                    If iflgt = 1 And iyrt = Val(Left(strString1, 4)) Then
                        iyrt = Val(Left(strString1, 4))
                        year = Val(Mid(strString1, 5, 4))
                    Else
                        iflgt = 2
                    End If
                    tmnnumt = tmnnumt + 1
                    If tmnnum = 0 And iflga = 0 Then
                        tmnnum = 1
                        tmnID(tmnnum) = Mid(strString1, 10, 12)
                        For i = 1 To NumSta
                            If tmnID(tmnnum) = StaID(i) Then
                                idcodetmn(i) = tmnnum
                                GoTo 341
                            End If
                        Next i
                        MyMsgBoxPrompt = "Error:  Found climate station ID in tmn data file (" & tmnID(tmnnum) & ") that is not in the CLI file."
                        MyMsgBoxStyle = MsgBoxStyle.Critical
                        MyMsgBoxTitle = "Check TMN File"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    ElseIf iflga = 0 Then
                        If Mid(strString1, 10, 12) = tmnID(1) Then
                            iflga = 1
                        Else
                            tmnnum = tmnnum + 1
                            tmnID(tmnnum) = Mid(strString1, 10, 12)
                            For i = 1 To NumSta
                                If tmnID(tmnnum) = StaID(i) Then
                                    idcodetmn(i) = tmnnum
                                    GoTo 341
                                End If
                            Next i
                            MyMsgBoxPrompt = "Error:  Found climate station ID in tmn data file (" & tmnID(tmnnum) & ") that is not in the CLI file."
                            MyMsgBoxStyle = MsgBoxStyle.Critical
                            MyMsgBoxTitle = "Check TMN File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        End If
                    End If
341:                PrintLine(13, Left(strString1, 280))
                End If
            Loop
        End If
342:    FileClose(2)
        FileClose(13)

        'NOTE: PDY - daily precipitation file
        If pdyfile = "" Then
        Else
            openf = pdyfile
            filename2 = filename2 & "|" & openf
            If Mid(pdyfile, 2, 1) = ":" Or Mid(pdyfile, 1, 1) = "/" Then
                FileOpen(2, pdyfile, OpenMode.Input)
            Else
                If Mid(datapath, Len(datapath), 1) = "\" Then
                    FileOpen(2, datapath & pdyfile, OpenMode.Input)
                Else
                    FileOpen(2, datapath & "\" & pdyfile, OpenMode.Input)
                End If
            End If

            ' The PDY reader follows the same pattern with iflgp and iyrp, maps IDs through
            ' idcodepdy, and writes 'temppdy'.
            FileOpen(13, "temppdy", OpenMode.Output)

            pdynum = 0
            pdynumt = 0
            iflga = 0
            intit = 0
            iflgp = 0

350:        Do While Not EOF(2)
                strString1 = LineInput(2)
                If Mid(strString1, 1, 1) = "#" Then GoTo 350
                If intit = 0 Then
                    pdycom = Left(strString1, 40)
                    pdymb = Val(Mid(strString1, 1, 5))
                    pdyyb = Val(Mid(strString1, 7, 4))
                    pdyme = Val(Mid(strString1, 19, 2))
                    pdyye = Val(Mid(strString1, 22, 4))

                    If Mid(strString1, 33, 3) = "WYR" Then
                        pdywyr = 1
                    Else
                        pdywyr = 0
                    End If

                    If pdywyr = 1 Then
                        If intRecBegYr = 0 Then
                            intRecBegYr = pdyyb + 1
                        End If
                        If intRecEndYr = 0 Then
                            intRecEndYr = pdyye - 1
                        End If
                        If pdyyb + 1 > intRecBegYr Then
                            intRecBegYr = pdyyb + 1
                        End If

                        If pdyye - 1 < intRecEndYr Then
                            intRecEndYr = pdyye - 1
                        End If
                    Else
                        If intRecBegYr = 0 Then
                            intRecBegYr = pdyyb
                        End If
                        If intRecEndYr = 0 Then
                            intRecEndYr = pdyye
                        End If
                        If pdyyb > intRecBegYr Then
                            intRecBegYr = pdyyb
                        End If

                        If pdyye < intRecEndYr Then
                            intRecEndYr = pdyye
                        End If
                    End If
                    intit = 1
                Else
                    If iflgp = 0 Then
                        iyrp = Val(Left(strString1, 4))
                        iflgp = 1
                    End If

                    If iflgp = 1 And iyrp = Val(Left(strString1, 4)) Then
                        iyrp = Val(Left(strString1, 4))
                        year = Val(Mid(strString1, 5, 4))
                    Else
                        iflgp = 2
                    End If
                    pdynumt = pdynumt + 1
                    If pdynum = 0 And iflga = 0 Then
                        pdynum = 1
                        pdyID(pdynum) = Mid(strString1, 10, 12)
                        For i = 1 To NumSta
                            If pdyID(pdynum) = StaID(i) Then
                                idcodepdy(i) = pdynum
                                GoTo 351
                            End If
                        Next i
                        MyMsgBoxPrompt = "Error:  Found climate station ID in pdy data file (" & pdyID(pdynum) & ") that is not in the CLI file."
                        MyMsgBoxStyle = MsgBoxStyle.Critical
                        MyMsgBoxTitle = "Check PDY File"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    ElseIf iflga = 0 Then
                        If Mid(strString1, 10, 12) = pdyID(1) Then
                            iflga = 1
                        Else
                            pdynum = pdynum + 1
                            pdyID(pdynum) = Mid(strString1, 10, 12)
                            For i = 1 To NumSta
                                If pdyID(pdynum) = StaID(i) Then
                                    idcodepdy(i) = pdynum
                                    GoTo 351
                                End If
                            Next i
                            MyMsgBoxPrompt = "Error:  Found climate station ID in pdy data file (" & pdyID(pdynum) & ") that is not in the CLI file."
                            MyMsgBoxStyle = MsgBoxStyle.Critical
                            MyMsgBoxTitle = "Check PDY File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        End If
                    End If
351:                PrintLine(13, Left(strString1, 280))
                End If
            Loop
        End If
352:    FileClose(2)
        FileClose(13)

        'NOTE:: WND - Wind file
        If wndfile = "" Then
        Else
            openf = wndfile
            filename2 = filename2 & "|" & openf
            If Mid(wndfile, 2, 1) = ":" Or Mid(wndfile, 1, 1) = "/" Then
                FileOpen(2, wndfile, OpenMode.Input)
            Else
                If Mid(datapath, Len(datapath), 1) = "\" Then
                    FileOpen(2, datapath & wndfile, OpenMode.Input)
                Else
                    FileOpen(2, datapath & "\" & wndfile, OpenMode.Input)
                End If
            End If

            ' The WND reader follows the same pattern with iflgw and iyrw, maps IDs through
            ' idcodewnd, and writes 'tempwnd'.
            FileOpen(13, "tempwnd", OpenMode.Output)

            wndnum = 0
            wndnumt = 0
            iflga = 0
            intit = 0
            iflgw = 0

360:        Do While Not EOF(2)
                strString1 = LineInput(2)
                If Mid(strString1, 1, 1) = "#" Then GoTo 360
                If intit = 0 Then
                    wndcom = Left(strString1, 40)
                    wndmb = Val(Mid(strString1, 1, 5))
                    wndyb = Val(Mid(strString1, 7, 4))
                    wndme = Val(Mid(strString1, 19, 2))
                    wndye = Val(Mid(strString1, 22, 4))

                    If Mid(strString1, 33, 3) = "WYR" Then
                        wndwyr = 1
                    Else
                        wndwyr = 0
                    End If

                    If wndwyr = 1 Then
                        If intRecBegYr = 0 Then
                            intRecBegYr = wndyb + 1
                        End If
                        If intRecEndYr = 0 Then
                            intRecEndYr = wndye - 1
                        End If
                        If (wndyb + 1) > intRecBegYr Then
                            intRecBegYr = wndyb + 1
                        End If

                        If (wndye - 1) < intRecEndYr Then
                            intRecEndYr = wndye - 1
                        End If
                    Else
                        If intRecBegYr = 0 Then
                            intRecBegYr = wndyb
                        End If
                        If intRecEndYr = 0 Then
                            intRecEndYr = wndye
                        End If
                        If wndyb > intRecBegYr Then
                            intRecBegYr = wndyb
                        End If

                        If wndye < intRecEndYr Then
                            intRecEndYr = wndye
                        End If
                    End If
                    intit = 1
                Else
                    If iflgw = 0 Then
                        iyrw = Val(Left(strString1, 4))
                        iflgw = 1
                    End If

                    If iflgw = 1 And iyrw = Val(Left(strString1, 4)) Then
                        iyrw = Val(Left(strString1, 4))
                        year = Val(Mid(strString1, 5, 4))
                    Else
                        iflgw = 2
                    End If
                    wndnumt = wndnumt + 1
                    If wndnum = 0 And iflga = 0 Then
                        wndnum = 1
                        wndID(wndnum) = Mid(strString1, 10, 12)
                        For i = 1 To NumSta
                            If wndID(wndnum) = StaID(i) Then
                                idcodewnd(i) = wndnum
                                GoTo 361
                            End If
                        Next i
                        MyMsgBoxPrompt = "Error:  Found climate station ID in wnd data file (" & wndID(wndnum) & ") that is not in the CLI file."
                        MyMsgBoxStyle = MsgBoxStyle.Critical
                        MyMsgBoxTitle = "Check WND File"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    ElseIf iflga = 0 Then
                        If Mid(strString1, 10, 12) = wndID(1) Then
                            iflga = 1
                        Else
                            wndnum = wndnum + 1
                            wndID(wndnum) = Mid(strString1, 10, 12)
                            For i = 1 To NumSta
                                If wndID(wndnum) = StaID(i) Then
                                    idcodewnd(i) = wndnum
                                    GoTo 361
                                End If
                            Next i
                            MyMsgBoxPrompt = "Error:  Found climate station ID in wnd data file (" & wndID(wndnum) & ") that is not in the CLI file."
                            MyMsgBoxStyle = MsgBoxStyle.Critical
                            MyMsgBoxTitle = "Check WND File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        End If
                    End If
361:                PrintLine(13, Left(strString1, 280))
                End If
            Loop
        End If
362:    FileClose(2)
        FileClose(13)

        'NOTE: SOL file
        If solfile = "" Then
        Else
            openf = solfile
            filename2 = filename2 & "|" & openf
            If Mid(solfile, 2, 1) = ":" Or Mid(solfile, 1, 1) = "/" Then
                FileOpen(2, solfile, OpenMode.Input)
            Else
                If Mid(datapath, Len(datapath), 1) = "\" Then
                    FileOpen(2, datapath & solfile, OpenMode.Input)
                Else
                    FileOpen(2, datapath & "\" & solfile, OpenMode.Input)
                End If
            End If

            ' The SOL reader follows the same pattern with iflgs and iyrs, maps IDs through
            ' idcodesol, and writes 'tempsol'.
            FileOpen(13, "tempsol", OpenMode.Output)

            solnum = 0
            solnumt = 0
            iflga = 0
            intit = 0
            iflgs = 0

370:        Do While Not EOF(2)
                strString1 = LineInput(2)
                If Mid(strString1, 1, 1) = "#" Then GoTo 370
                If intit = 0 Then
                    solcom = Left(strString1, 40)
                    solmb = Val(Mid(strString1, 1, 5))
                    solyb = Val(Mid(strString1, 7, 4))
                    solme = Val(Mid(strString1, 19, 2))
                    solye = Val(Mid(strString1, 22, 4))

                    If Mid(strString1, 33, 3) = "WYR" Then
                        solwyr = 1
                    Else
                        solwyr = 0
                    End If

                    If solwyr = 1 Then
                        If intRecBegYr = 0 Then
                            intRecBegYr = solyb + 1
                        End If
                        If intRecEndYr = 0 Then
                            intRecEndYr = solye - 1
                        End If
                        If (solyb + 1) > intRecBegYr Then
                            intRecBegYr = solyb + 1
                        End If

                        If (solye - 1) < intRecEndYr Then
                            intRecEndYr = solye - 1
                        End If
                    Else
                        If intRecBegYr = 0 Then
                            intRecBegYr = solyb
                        End If
                        If intRecEndYr = 0 Then
                            intRecEndYr = solye
                        End If
                        If solyb > intRecBegYr Then
                            intRecBegYr = solyb
                        End If

                        If solye < intRecEndYr Then
                            intRecEndYr = solye
                        End If
                    End If
                    intit = 1
                Else
                    If iflgs = 0 Then
                        iyrs = Val(Left(strString1, 4))
                        iflgs = 1
                    End If

                    If iflgs = 1 And iyrs = Val(Left(strString1, 4)) Then
                        iyrs = Val(Left(strString1, 4))
                        year = Val(Mid(strString1, 5, 4))
                    Else
                        iflgs = 2
                    End If
                    solnumt = solnumt + 1
                    If solnum = 0 And iflga = 0 Then
                        solnum = 1
                        solID(solnum) = Mid(strString1, 10, 12)
                        For i = 1 To NumSta
                            If solID(solnum) = StaID(i) Then
                                idcodesol(i) = solnum
                                GoTo 371
                            End If
                        Next i
                        MyMsgBoxPrompt = "Error:  Found climate station ID in sol data file (" & solID(solnum) & ") that is not in the CLI file."
                        MyMsgBoxStyle = MsgBoxStyle.Critical
                        MyMsgBoxTitle = "Check SOL File"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    ElseIf iflga = 0 Then
                        If Mid(strString1, 10, 12) = solID(1) Then
                            iflga = 1
                        Else
                            solnum = solnum + 1
                            solID(solnum) = Mid(strString1, 10, 12)
                            For i = 1 To NumSta
                                If solID(solnum) = StaID(i) Then
                                    idcodesol(i) = solnum
                                    GoTo 371
                                End If
                            Next i
                            MyMsgBoxPrompt = "Error:  Found climate station ID in sol data file (" & solID(solnum) & ") that is not in the CLI file."
                            MyMsgBoxStyle = MsgBoxStyle.Critical
                            MyMsgBoxTitle = "Check SOL File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        End If
                    End If
371:                PrintLine(13, Left(strString1, 280))
                End If
            Loop
        End If
372:    FileClose(2)
        FileClose(13)

        'NOTE: VAP file
        If vapfile = "" Then
        Else
            openf = vapfile
            filename2 = filename2 & "|" & openf
            If Mid(vapfile, 2, 1) = ":" Or Mid(vapfile, 1, 1) = "/" Then
                FileOpen(2, vapfile, OpenMode.Input)
            Else
                If Mid(datapath, Len(datapath), 1) = "\" Then
                    FileOpen(2, datapath & vapfile, OpenMode.Input)
                Else
                    FileOpen(2, datapath & "\" & vapfile, OpenMode.Input)
                End If
            End If

            ' The VAP reader follows the same pattern with iflgv and iyrv, maps IDs through
            ' idcodevap, and writes 'tempvap'.
            FileOpen(13, "tempvap", OpenMode.Output)

            vapnum = 0
            vapnumt = 0
            iflga = 0
            intit = 0
            iflgv = 0

380:        Do While Not EOF(2)
                strString1 = LineInput(2)
                If Mid(strString1, 1, 1) = "#" Then GoTo 380
                If intit = 0 Then
                    vapcom = Left(strString1, 40)
                    vapmb = Val(Mid(strString1, 1, 5))
                    vapyb = Val(Mid(strString1, 7, 4))
                    vapme = Val(Mid(strString1, 19, 2))
                    vapye = Val(Mid(strString1, 22, 4))

                    If Mid(strString1, 33, 3) = "WYR" Then
                        vapwyr = 1
                    Else
                        vapwyr = 0
                    End If

                    If vapwyr = 1 Then
                        If intRecBegYr = 0 Then
                            intRecBegYr = vapyb + 1
                        End If
                        If intRecEndYr = 0 Then
                            intRecEndYr = vapye - 1
                        End If
                        If (vapyb + 1) > intRecBegYr Then
                            intRecBegYr = vapyb + 1
                        End If

                        If (vapye - 1) < intRecEndYr Then
                            intRecEndYr = vapye - 1
                        End If
                    Else
                        If intRecBegYr = 0 Then
                            intRecBegYr = vapyb
                        End If
                        If intRecEndYr = 0 Then
                            intRecEndYr = vapye
                        End If
                        If vapyb > intRecBegYr Then
                            intRecBegYr = vapyb
                        End If

                        If vapye < intRecEndYr Then
                            intRecEndYr = vapye
                        End If
                    End If
                    intit = 1
                Else
                    If iflgv = 0 Then
                        iyrv = Val(Left(strString1, 4))
                        iflgv = 1
                    End If

                    If iflgv = 1 And iyrv = Val(Left(strString1, 4)) Then
                        iyrv = Val(Left(strString1, 4))
                        year = Val(Mid(strString1, 5, 4))
                    Else
                        iflgv = 2
                    End If
                    vapnumt = vapnumt + 1
                    If vapnum = 0 And iflga = 0 Then
                        vapnum = 1
                        vapID(vapnum) = Mid(strString1, 10, 12)
                        For i = 1 To NumSta
                            If vapID(vapnum) = StaID(i) Then
                                idcodevap(i) = vapnum
                                GoTo 381
                            End If
                        Next i
                        MyMsgBoxPrompt = "Error:  Found climate station ID in vap data file (" & vapID(vapnum) & ") that is not in the CLI file."
                        MyMsgBoxStyle = MsgBoxStyle.Critical
                        MyMsgBoxTitle = "Check VAP File"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    ElseIf iflga = 0 Then
                        If Mid(strString1, 10, 12) = vapID(1) Then
                            iflga = 1
                        Else
                            vapnum = vapnum + 1
                            vapID(vapnum) = Mid(strString1, 10, 12)
                            For i = 1 To NumSta
                                If vapID(vapnum) = StaID(i) Then
                                    idcodevap(i) = vapnum
                                    GoTo 381
                                End If
                            Next i
                            MyMsgBoxPrompt = "Error:  Found climate station ID in vap data file (" & vapID(vapnum) & ") that is not in the CLI file."
                            MyMsgBoxStyle = MsgBoxStyle.Critical
                            MyMsgBoxTitle = "Check VAP File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        End If
                    End If
381:                PrintLine(13, Left(strString1, 280))
                End If
            Loop
        End If
382:    FileClose(2)
        ' FileClose runs even when the VAP file was skipped; it only frees the number for the
        ' supply readers below.
        FileClose(13)

        'Water supply files are only read when climate options are used
        If iclim = 0 Then
        Else
            'Open the pvh file
            If iwatsup > 0 Then
                ' Inside the climate-option block, a positive iwatsup selects the supply files. An
                ' empty pvhfile jumps straight to the ipy reader at 210; otherwise pvhsw is set to
                ' 1.
                If pvhfile <> "" Then
                    pvhsw = 1
                Else
                    GoTo 210
                End If
                openf = pvhfile
                filename2 = filename2 & "|" & openf
                If Mid(pvhfile, 2, 1) = ":" Or Mid(pvhfile, 1, 1) = "/" Then
                    FileOpen(2, pvhfile, OpenMode.Input)
                Else
                    If Mid(datapath, Len(datapath), 1) = "\" Then
                        FileOpen(2, datapath & pvhfile, OpenMode.Input)
                    Else
                        FileOpen(2, datapath & "\" & pvhfile, OpenMode.Input)
                    End If
                End If

                ' PVH data lines are padded with spaces to exactly 123 characters and written to
                ' 'temppvh' on file 14. That file stays open until the ipy block closes it.
                FileOpen(14, "temppvh", OpenMode.Output)
                pvhnum = 0
                pvhnumt = 0
                intit = 0
                ' kyr is 0 before the first data line, 1 while lines share that line's year, and 2
                ' afterwards. pvhnum counts only the first year's lines, while pvhnumt counts them
                ' all.
                kyr = 0
200:            Do While Not EOF(2)
                    strString1 = LineInput(2)
                    If Mid(strString1, 1, 1) = "#" Then GoTo 200
                    If intit = 0 Then
                        pvhcom = Left(strString1, 40)
                        pvhmb = Val(Mid(strString1, 1, 5))
                        pvhyb = Val(Mid(strString1, 7, 4))
                        pvhme = Val(Mid(strString1, 19, 2))
                        pvhye = Val(Mid(strString1, 22, 4))
                        If Mid(strString1, 33, 3) = "CYR" Then
                            pvhYrFlg = 0
                        ElseIf Mid(strString1, 33, 3) = "WYR" Then
                            pvhYrFlg = 1
                        ElseIf Mid(strString1, 33, 3) = "IYR" Then
                            pvhYrFlg = 2
                        End If

                        If pvhYrFlg = 1 Or pvhYrFlg = 2 Then 'Water Year or Irrigation Year Record Length is Tyear - 1
                            If intRecBegYr = 0 Then
                                intRecBegYr = pvhyb + 1
                            End If
                            If intRecEndYr = 0 Then
                                intRecEndYr = pvhye - 1
                            End If
                            If (pvhyb + 1) > intRecBegYr Then
                                intRecBegYr = pvhyb + 1
                            End If

                            If (pvhye - 1) < intRecEndYr Then
                                intRecEndYr = pvhye - 1
                            End If
                        Else 'Calendar Year Record Length is Tyear
                            If intRecBegYr = 0 Then
                                intRecBegYr = pvhyb
                            End If
                            If intRecEndYr = 0 Then
                                intRecEndYr = pvhye
                            End If
                            If pvhyb > intRecBegYr Then
                                intRecBegYr = pvhyb
                            End If

                            If pvhye < intRecEndYr Then
                                intRecEndYr = pvhye
                            End If
                        End If
                        intit = 1
                    Else
                        If kyr = 0 Then
                            iyrp = Val(Left(strString1, 4))
                            kyr = 1
                        End If
                        If kyr = 1 And iyrp = Val(Left(strString1, 4)) Then
                            'count the records of the first year
                            pvhnum = pvhnum + 1
                            ' Example: if the first year has 40 records, pvhnum ends at 40 however
                            ' many years follow, while pvhnumt counts every record.
                            iyrp = Val(Left(strString1, 4))
                        Else
                            kyr = 2
                        End If
                        pvhnumt = pvhnumt + 1
                        If Len(strString1) < 123 Then
                            strString1 = strString1 & Space(123 - Len(strString1))
                        End If
                        PrintLine(14, Left(strString1, 123))
                    End If
                Loop

202:            FileClose(2)
            End If

210:
            'open the ipy file
            If iwatsup > 0 Then
                ' The ipy file is opened whenever iwatsup is positive; no empty-name check is made
                ' for ipyfile.
                openf = ipyfile
                filename2 = filename2 & "|" & openf
                If Mid(ipyfile, 2, 1) = ":" Or Mid(ipyfile, 1, 1) = "/" Then
                    FileOpen(2, ipyfile, OpenMode.Input)
                Else
                    If Mid(datapath, Len(datapath), 1) = "\" Then
                        FileOpen(2, datapath & ipyfile, OpenMode.Input)
                    Else
                        FileOpen(2, datapath & "\" & ipyfile, OpenMode.Input)
                    End If
                End If

                FileOpen(15, "tempipy", OpenMode.Output)
                ipynum = 0
                ipynumt = 0
                intit = 0
                kyr = 0
212:            Do While Not EOF(2)
                    strString1 = LineInput(2)
                    If Mid(strString1, 1, 1) = "#" Then GoTo 212
                    If intit = 0 Then
                        ipycom = Left(strString1, 40)
                        ipymb = Val(Mid(strString1, 1, 5))
                        ipyyb = Val(Mid(strString1, 7, 4))
                        ipyme = Val(Mid(strString1, 19, 2))
                        ipyye = Val(Mid(strString1, 22, 4))
                        ' No year-type column is read for ipy, so its header years enter the
                        ' period intersection unadjusted.
                        If intRecBegYr = 0 Then
                            intRecBegYr = ipyyb
                        End If
                        If intRecEndYr = 0 Then
                            intRecEndYr = ipyye
                        End If
                        If ipyyb > intRecBegYr Then
                            intRecBegYr = ipyyb
                        End If

                        If ipyye < intRecEndYr Then
                            intRecEndYr = ipyye
                        End If
                        intit = 1
                    Else
                        If kyr = 0 Then
                            iyrp = Val(Left(strString1, 4))
                            kyr = 1
                        End If
                        If kyr = 1 And iyrp = Val(Left(strString1, 4)) Then
                            'count the records of the first year
                            ipynum = ipynum + 1
                            iyrp = Val(Left(strString1, 4))
                        Else
                            kyr = 2
                        End If
                        ipynumt = ipynumt + 1

                        ' IPY lines are padded or cut to 90 characters and written to 'tempipy' on
                        ' file 15.
                        If Len(strString1) < 90 Then
                            strString1 = strString1 & Space(90 - Len(strString1))
                        End If
                        PrintLine(15, Left(strString1, 90))
                    End If
                Loop

214:            FileClose(2)
                ' Scratch files 14 and 15 are closed together here, after both supply readers have
                ' finished.
                FileClose(14)
                FileClose(15)
            End If

            'Open the ddh file
            If iwatsup > 0 Then

                openf = ddhfile
                filename2 = filename2 & "|" & openf
                If Mid(ddhfile, 2, 1) = ":" Or Mid(ddhfile, 1, 1) = "/" Then
                    FileOpen(2, ddhfile, OpenMode.Input)
                Else
                    If Mid(datapath, Len(datapath), 1) = "\" Then
                        FileOpen(2, datapath & ddhfile, OpenMode.Input)
                    Else
                        FileOpen(2, datapath & "\" & ddhfile, OpenMode.Input)
                    End If
                End If

                ' DDHFileData is rebuilt on every load. Year and Structure come first, then twelve
                ' month columns in the order set by the header's year type, then Tot. Rows are
                ' filled by column name, so the order only affects how the columns are laid out.
                DDHFileData = New DataTable
                With DDHFileData
                    .Columns.Add("Year", GetType(Short))
                    .Columns.Add("Structure", GetType(String))
                End With

                'NOTE:: Begin reading ddhfile
                FileOpen(13, "tempddh", OpenMode.Output)

                tddhpath = datapath

                ddhnum = 0
                ddhnumt = 0
                intit = 0
                kyr = 0
                ' Unlike the other readers, this one keeps '#' lines. DDHFileCommentRecords grows
                ' by one per comment and holds them in file order, with enddcomment as the next
                ' free index.
                enddcomment = 0
220:            Do While Not EOF(2)
                    strString1 = LineInput(2)
                    If Mid(strString1, 1, 1) = "#" Then 'keep the comment records
                        ReDim Preserve DDHFileCommentRecords(enddcomment)
                        DDHFileCommentRecords(enddcomment) = strString1
                        enddcomment = enddcomment + 1
                    ElseIf intit = 0 Then
                        histcom = Left(strString1, 40)
                        ddhmb = Val(Mid(strString1, 1, 5))
                        ddhyb = Val(Mid(strString1, 7, 4))
                        ddhme = Val(Mid(strString1, 19, 2))
                        ddhye = Val(Mid(strString1, 22, 4))

                        ' The 40-character header text is also kept in DDHFileHeaderRecord.
                        DDHFileHeaderRecord = histcom
                        If Mid(strString1, 33, 3) = "CYR" Then
                            ddhYrFlg = 0
                            With DDHFileData
                                .Columns.Add("Jan", GetType(Single))
                                .Columns.Add("Feb", GetType(Single))
                                .Columns.Add("Mar", GetType(Single))
                                .Columns.Add("Apr", GetType(Single))
                                .Columns.Add("May", GetType(Single))
                                .Columns.Add("Jun", GetType(Single))
                                .Columns.Add("Jul", GetType(Single))
                                .Columns.Add("Aug", GetType(Single))
                                .Columns.Add("Sep", GetType(Single))
                                .Columns.Add("Oct", GetType(Single))
                                .Columns.Add("Nov", GetType(Single))
                                .Columns.Add("Dec", GetType(Single))
                                .Columns.Add("Tot", GetType(Single))
                            End With
                        ElseIf Mid(strString1, 33, 3) = "WYR" Then

                            ddhYrFlg = 1
                            With DDHFileData
                                .Columns.Add("Oct", GetType(Single))
                                .Columns.Add("Nov", GetType(Single))
                                .Columns.Add("Dec", GetType(Single))
                                .Columns.Add("Jan", GetType(Single))
                                .Columns.Add("Feb", GetType(Single))
                                .Columns.Add("Mar", GetType(Single))
                                .Columns.Add("Apr", GetType(Single))
                                .Columns.Add("May", GetType(Single))
                                .Columns.Add("Jun", GetType(Single))
                                .Columns.Add("Jul", GetType(Single))
                                .Columns.Add("Aug", GetType(Single))
                                .Columns.Add("Sep", GetType(Single))
                                .Columns.Add("Tot", GetType(Single))
                            End With
                        ElseIf Mid(strString1, 33, 3) = "IYR" Then
                            ddhYrFlg = 2
                            With DDHFileData
                                .Columns.Add("Nov", GetType(Single))
                                .Columns.Add("Dec", GetType(Single))
                                .Columns.Add("Jan", GetType(Single))
                                .Columns.Add("Feb", GetType(Single))
                                .Columns.Add("Mar", GetType(Single))
                                .Columns.Add("Apr", GetType(Single))
                                .Columns.Add("May", GetType(Single))
                                .Columns.Add("Jun", GetType(Single))
                                .Columns.Add("Jul", GetType(Single))
                                .Columns.Add("Aug", GetType(Single))
                                .Columns.Add("Sep", GetType(Single))
                                .Columns.Add("Oct", GetType(Single))
                                .Columns.Add("Tot", GetType(Single))
                            End With

                        End If


                        ' The ddh header years narrow the shared period by the same rule, with the
                        ' +1/-1 shift for WYR and IYR.
                        If (ddhYrFlg = 1) Or (ddhYrFlg = 2) Then 'Water Year or Irrigation Year Record Length is Tyear - 1
                            If intRecBegYr = 0 Then
                                intRecBegYr = ddhyb + 1
                            End If
                            If intRecEndYr = 0 Then
                                intRecEndYr = ddhye - 1
                            End If
                            If (ddhyb + 1) > intRecBegYr Then
                                intRecBegYr = ddhyb + 1
                            End If

                            If (ddhye - 1) < intRecEndYr Then
                                intRecEndYr = ddhye - 1
                            End If
                        Else 'Calendar Year Record Length is Tyear
                            If intRecBegYr = 0 Then
                                intRecBegYr = ddhyb
                            End If
                            If intRecEndYr = 0 Then
                                intRecEndYr = ddhye
                            End If
                            If ddhyb > intRecBegYr Then
                                intRecBegYr = ddhyb
                            End If

                            If ddhye < intRecEndYr Then
                                intRecEndYr = ddhye
                            End If
                        End If

                        intit = 1
                    Else
                        If kyr = 0 Then
                            iyrp = Val(Left(strString1, 4))
                            kyr = 1
                        End If
                        If kyr = 1 And iyrp = Val(Left(strString1, 4)) Then
                            'count the records of the first year
                            ddhnum = ddhnum + 1
                            iyrp = Val(Left(strString1, 4))
                        Else
                            kyr = 2
                        End If
                        ddhnumt = ddhnumt + 1
                        ' DDH lines go to 'tempddh' cut to 123 characters, but unlike the pvh
                        ' lines they are not padded.
                        PrintLine(13, Left(strString1, 123))

                        'Fill in data
                        Dim row As DataRow = DDHFileData.NewRow

                        ' Fields: year in 1-4, trimmed structure in 6-17, twelve 8-character month
                        ' values from column 18 in steps of 8, and the total in 114-123. Example:
                        ' the fourth value (columns 42-49) is January in a WYR file and February
                        ' in an IYR file.
                        Select Case ddhYrFlg
                            Case 0 'Calendar Year
                                row("Year") = Val(Mid(strString1, 1, 4))
                                row("Structure") = Trim(Mid(strString1, 6, 12))
                                row("Jan") = Val(Mid(strString1, 18, 8))
                                row("Feb") = Val(Mid(strString1, 26, 8))
                                row("Mar") = Val(Mid(strString1, 34, 8))
                                row("Apr") = Val(Mid(strString1, 42, 8))
                                row("May") = Val(Mid(strString1, 50, 8))
                                row("Jun") = Val(Mid(strString1, 58, 8))
                                row("Jul") = Val(Mid(strString1, 66, 8))
                                row("Aug") = Val(Mid(strString1, 74, 8))
                                row("Sep") = Val(Mid(strString1, 82, 8))
                                row("Oct") = Val(Mid(strString1, 90, 8))
                                row("Nov") = Val(Mid(strString1, 98, 8))
                                row("Dec") = Val(Mid(strString1, 106, 8))
                                row("Tot") = Val(Mid(strString1, 114, 10))
                                DDHFileData.Rows.Add(row)
                            Case 1 'Water Year
                                row("Year") = Val(Mid(strString1, 1, 4))
                                row("Structure") = Trim(Mid(strString1, 6, 12))
                                row("Oct") = Val(Mid(strString1, 18, 8))
                                row("Nov") = Val(Mid(strString1, 26, 8))
                                row("Dec") = Val(Mid(strString1, 34, 8))
                                row("Jan") = Val(Mid(strString1, 42, 8))
                                row("Feb") = Val(Mid(strString1, 50, 8))
                                row("Mar") = Val(Mid(strString1, 58, 8))
                                row("Apr") = Val(Mid(strString1, 66, 8))
                                row("May") = Val(Mid(strString1, 74, 8))
                                row("Jun") = Val(Mid(strString1, 82, 8))
                                row("Jul") = Val(Mid(strString1, 90, 8))
                                row("Aug") = Val(Mid(strString1, 98, 8))
                                row("Sep") = Val(Mid(strString1, 106, 8))
                                row("Tot") = Val(Mid(strString1, 114, 10))
                                DDHFileData.Rows.Add(row)
                            Case 2 'Irrigation Year
                                row("Year") = Val(Mid(strString1, 1, 4))
                                row("Structure") = Trim(Mid(strString1, 6, 12))
                                row("Nov") = Val(Mid(strString1, 18, 8))
                                row("Dec") = Val(Mid(strString1, 26, 8))
                                row("Jan") = Val(Mid(strString1, 34, 8))
                                row("Feb") = Val(Mid(strString1, 42, 8))
                                row("Mar") = Val(Mid(strString1, 50, 8))
                                row("Apr") = Val(Mid(strString1, 58, 8))
                                row("May") = Val(Mid(strString1, 66, 8))
                                row("Jun") = Val(Mid(strString1, 74, 8))
                                row("Jul") = Val(Mid(strString1, 82, 8))
                                row("Aug") = Val(Mid(strString1, 90, 8))
                                row("Sep") = Val(Mid(strString1, 98, 8))
                                row("Oct") = Val(Mid(strString1, 106, 8))
                                row("Tot") = Val(Mid(strString1, 114, 10))
                                DDHFileData.Rows.Add(row)
                        End Select
                    End If
                Loop
            End If

222:        FileClose(2)
            ' Runs whenever iclim is not 0, closing the ddh source and its scratch file.
            FileClose(13)

            initfm.ProgressBar1.Value = 850
            'End of ddh file read

            'Open the ddd file
            If iclim = 0 Then
            ElseIf iwatsup = 0 Then
            Else
                ' The DDD file is read only when the climate and supply options are on and a name
                ' is set. Station IDs are collected as in the climate series but are not checked
                ' against the CLI file, and lines go to 'tempddd'.
                If dddfile <> "" Then
                    openf = dddfile
                    filename2 = filename2 & "|" & openf
                    If Mid(dddfile, 2, 1) = ":" Or Mid(dddfile, 1, 1) = "/" Then
                        FileOpen(2, dddfile, OpenMode.Input)
                    Else
                        If Mid(datapath, Len(datapath), 1) = "\" Then
                            FileOpen(2, datapath & dddfile, OpenMode.Input)
                        Else
                            FileOpen(2, datapath & "\" & dddfile, OpenMode.Input)
                        End If
                    End If

                    FileOpen(13, "tempddd", OpenMode.Output)

                    dddnum = 0
                    dddnumt = 0
                    iflgc = 0
                    intit = 0
                    kyr = 0
300:                Do While Not EOF(2)
                        strString1 = LineInput(2)
                        If Mid(strString1, 1, 1) = "#" Then GoTo 300
                        If intit = 0 Then
                            dddcom = Left(strString1, 40) 'Get the header line
                            dddmb = Val(Mid(strString1, 1, 5))
                            dddyb = Val(Mid(strString1, 7, 4))
                            dddme = Val(Mid(strString1, 19, 2))
                            dddye = Val(Mid(strString1, 22, 4))
                            If Mid(strString1, 33, 3) = "WYR" Then
                                dddwyr = 1
                            Else
                                dddwyr = 0
                            End If

                            If dddwyr = 1 Then
                                If intRecBegYr = 0 Then
                                    intRecBegYr = dddyb + 1
                                End If
                                If intRecEndYr = 0 Then
                                    intRecEndYr = dddye - 1
                                End If
                                If (dddyb + 1) > intRecBegYr Then
                                    intRecBegYr = dddyb + 1
                                End If

                                If (dddye - 1) < intRecEndYr Then
                                    intRecEndYr = dddye - 1
                                End If
                            Else
                                If intRecBegYr = 0 Then
                                    intRecBegYr = dddyb
                                End If
                                If intRecEndYr = 0 Then
                                    intRecEndYr = dddye
                                End If
                                If dddyb > intRecBegYr Then
                                    intRecBegYr = dddyb
                                End If

                                If dddye < intRecEndYr Then
                                    intRecEndYr = dddye
                                End If
                            End If

                            intit = 1
                        Else
                            If kyr = 0 Then
                                iyrp = Val(Left(strString1, 4))
                                kyr = 1
                            End If
                            If kyr = 1 And iyrp = Val(Left(strString1, 4)) Then
                                iyrp = Val(Left(strString1, 4))
                                year = Val(Mid(strString1, 5, 4))
                            Else
                                kyr = 2
                            End If
                            dddnumt = dddnumt + 1
                            If dddnum = 0 And iflgc = 0 Then
                                dddnum = 1
                                dddID(dddnum) = Mid(strString1, 10, 12)
                            ElseIf iflgc = 0 Then
                                ' dddnum ends as the number of IDs read before the first ID
                                ' repeats.
                                If Mid(strString1, 10, 12) = dddID(1) Then
                                    iflgc = 1
                                Else
                                    dddnum = dddnum + 1
                                    dddID(dddnum) = Mid(strString1, 10, 12)
                                End If
                            End If
301:                        PrintLine(13, Left(strString1, 280))
                        End If
                    Loop
                End If
302:            FileClose(2)
                FileClose(13)

                ' The DDR file is optional. Only structure links and two text fields are taken
                ' from each line.
                If ddrfile = "" Then
                Else 'Only read the water right identifications

                    openf = ddrfile
                    filename2 = filename2 & "|" & openf
                    If Mid(ddrfile, 2, 1) = ":" Or Mid(ddrfile, 1, 1) = "/" Then
                        FileOpen(1, ddrfile, OpenMode.Input)
                    Else
                        If Mid(datapath, Len(datapath), 1) = "\" Then
                            FileOpen(1, datapath & ddrfile, OpenMode.Input)
                        Else
                            FileOpen(1, datapath & "\" & ddrfile, OpenMode.Input)
                        End If
                    End If

                    totwr = 0
310:                Do While Not EOF(1)
                        strString1 = LineInput(1)
                        If Mid(strString1, 1, 1) = "#" Then GoTo 310
                        ' Mid(..., 1, 1) is '' only for an empty line, and such a line is skipped.
                        If Mid(strString1, 1, 1) = "" Then GoTo 310
                        'The structure ID ends before a "." within the first 12 characters
                        n = InStr(1, Mid(strString1, 1, 12), ".") - 1
                        ' Example: '0100501.01' has its '.' at position 8, so n = 7 and '0100501'
                        ' is compared. With no '.' in the first 12 characters, n = 12.
                        If (n = -1) Then
                            'No "." found, use all 12 characters
                            n = 12
                        End If

                        ' The ID is compared with the first 12 characters of Str_IDName, which
                        ' hold the STR ID. A match appends entry totwr: the structure index in
                        ' strwr1, columns 65-72 in strwr2 and 49-64 in strwr3. A line that matches
                        ' no structure is dropped.
                        For j = 1 To NumStr
                            If Trim(Mid(strString1, 1, n)) = Trim(Mid(Str_IDName(j), 1, 12)) Then
                                totwr = totwr + 1
                                strwr1(totwr) = j
                                strwr2(totwr) = Trim(Mid(strString1, 65, 8))
                                strwr3(totwr) = Trim(Mid(strString1, 49, 16))

                                ' The first matching structure wins, and the next DDR line is read
                                ' at once.
                                GoTo 310
                            End If
                        Next j
                    Loop

312:                FileClose(1)

                End If
            End If

            ' 875 marks the water-supply and right files as done; the ADM and ADD files follow.
            initfm.ProgressBar1.Value = 875

            If admfile = "" Then
            Else
                'Open the adm file
                openf = admfile
                filename2 = filename2 & "|" & openf
                If Mid(admfile, 2, 1) = ":" Or Mid(admfile, 1, 1) = "/" Then
                    FileOpen(1, admfile, OpenMode.Input)
                Else
                    If Mid(datapath, Len(datapath), 1) = "\" Then
                        FileOpen(1, datapath & admfile, OpenMode.Input)
                    Else
                        FileOpen(1, datapath & "\" & admfile, OpenMode.Input)
                    End If
                End If

                ir = intInpEndYr - intInpBegYr + 1 'Only run the model range records

                kf = 0
                ' j is the storage row. Data records are stored in read order starting at row 1,
                ' and kf separates the header (0) from the data (1).
                j = 1
                m = 0
320:            Do While Not EOF(1)
                    strString1 = LineInput(1)
                    If Mid(strString1, 1, 1) = "#" Then GoTo 320
                    If kf = 0 Then
                        'header record
                        admcom = Left(strString1, 40)
                        admmb = Val(Mid(strString1, 1, 5))
                        admyb = Val(Mid(strString1, 7, 4))
                        admme = Val(Mid(strString1, 19, 2))
                        admye = Val(Mid(strString1, 22, 4))
                        'This file is only accepted in calendar year format
                        admYrFlg = 0
                        ' A WYR or IYR header ends the load, so ADM data must be on a
                        ' calendar-year basis.
                        If Mid(strString1, 33, 3) = "WYR" Or Mid(strString1, 33, 3) = "IYR" Then
                            MyMsgBoxPrompt = "Error:  Administration data should be in calendar year basis"
                            MyMsgBoxStyle = MsgBoxStyle.Critical
                            MyMsgBoxTitle = "Check ADM File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            initfm_scenario_close()
                            openscen = False
                            Exit Function
                        End If
                        ' The ADM header years narrow the shared period, unadjusted.
                        If intRecBegYr = 0 Then
                            intRecBegYr = admyb
                        End If
                        If intRecEndYr = 0 Then
                            intRecEndYr = admye
                        End If
                        If admyb > intRecBegYr Then
                            intRecBegYr = admyb
                        End If
                        If admye < intRecEndYr Then
                            intRecEndYr = admye
                        End If

                        kf = 1
                    Else

                        For i = 1 To 12
                            ' Twelve 14-character fields start at column 11, field i at 11 +
                            ' 14*(i-1), so the twelfth field is columns 165-178. The values are
                            ' stored as text, one row per record.
                            MonthlyData(j, i) = Mid(strString1, 11 + (i - 1) * 14, 14)
                        Next i
                        j = j + 1
                    End If
                Loop
            End If
322:        FileClose(1)
            ' The ADD header is checked for calendar years like the ADM header, but it does not
            ' change the shared period.
            If addfile = "" Then
            Else
                'Open the add file
                openf = addfile
                filename2 = filename2 & "|" & openf
                If Mid(addfile, 2, 1) = ":" Or Mid(addfile, 1, 1) = "/" Then
                    FileOpen(1, addfile, OpenMode.Input)
                Else
                    If Mid(datapath, Len(datapath), 1) = "\" Then
                        FileOpen(1, datapath & addfile, OpenMode.Input)
                    Else
                        FileOpen(1, datapath & "\" & addfile, OpenMode.Input)
                    End If
                End If

                ir = intInpEndYr - intInpBegYr + 1 'Only run the model range records

                kf = 0
                j = 1
                m = 0
324:            Do While Not EOF(1)
                    strString1 = LineInput(1)
                    If Mid(strString1, 1, 1) = "#" Then GoTo 324
                    If kf = 0 Then
                        'header record
                        addcom = Left(strString1, 40)
                        addmb = Val(Mid(strString1, 1, 5))
                        addyb = Val(Mid(strString1, 7, 4))
                        addme = Val(Mid(strString1, 19, 2))
                        addye = Val(Mid(strString1, 22, 4))
                        'This file can only contain calendar year records
                        addYrFlg = 0
                        If Mid(strString1, 33, 3) = "WYR" Or Mid(strString1, 33, 3) = "IYR" Then
                            MyMsgBoxPrompt = "Error:  Administration data should be in calendar year basis"
                            MyMsgBoxStyle = MsgBoxStyle.Critical
                            MyMsgBoxTitle = "Check ADD File"
                            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                            initfm_scenario_close()
                            openscen = False
                            Exit Function

                        End If
                        kf = 1
                    Else

                        ' m cycles from 1 to 12 through consecutive records, and j advances each
                        ' time m wraps. Example: records 1-12 are months 1-12 of row 1, and record
                        ' 13 is month 1 of row 2.
                        m = m + 1
                        If m = 13 Then
                            m = 1
                            j = j + 1
                        End If

                        For i = 1 To 31
                            ' Thirty-one 14-character fields start at column 9 in steps of 14, so
                            ' day 31 is columns 429-442. They are stored as text in dailydata(j,
                            ' m, day).
                            dailydata(j, m, i) = Mid(strString1, 9 + (i - 1) * 14, 14)
                        Next
                    End If
                Loop
            End If
326:        FileClose(1)
        End If

500:    If ioption <> 2 Then
            ' The run menu item is enabled for every ioption except 2.
            initfm.inp1.Enabled = True 'Enable/Disable the run menu item depending on the CU method
        Else
            initfm.inp1.Enabled = False
        End If

        ' The status text and the log-view menu item are updated only on this normal path, not
        ' after an early exit.
        initfm.Label6.Text = "Input Loaded - Choose options from menu bar"
        initfm.mnuToolsLog.Enabled = True 'View file menu item

        'Show that processing is done
        initfm.ProgressBar1.Value = 0
        ' On the normal path execution now reaches label 640 with Err.Number 0, so the function
        ' returns the True set at the start.
        initfm.ProgressBar1.Visible = False

        'Give error Message box if unable to read or open the input file
640:    If Err.Number > 0 Then
            ' The message quotes openf, the file name set most recently, together with the error
            ' number and text. The scenario is then closed and False returned.
            MyMsgBoxPrompt = "Error:  Failed to read file: " & openf & "; Exited with error: " & Err.Number & " - " & Err.Description
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check Input File"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            initfm_scenario_close()
            openscen = False
            Exit Function
        End If

    End Function

End Module
