Option Strict Off
Option Explicit On

Partial Module PublicFunctions

    ''' <summary>
    ''' Number of digits in the whole part of the value's magnitude, from which the file and report
    ''' writers pick a number format: 0 below 1, 3 for 999.9, 4 for 1000 or -1000.
    ''' </summary>
    Public Function digits_on_left(ByVal value As Double) As Integer

        Dim whole As Double

        whole = System.Math.Floor(System.Math.Abs(value))
        If whole < 1 Then
            digits_on_left = 0
        Else
            digits_on_left = Len(whole.ToString("0", System.Globalization.CultureInfo.InvariantCulture))
        End If

    End Function

    ''' <summary>
    ''' Reads a dBase III table (a shape file's .dbf) into a new table of myDataSet named after the
    ''' file: one String column per field, named as in the file, and one row per record in file
    ''' order, so that row n describes shape n. Values are trimmed. Returns False if the file cannot
    ''' be read.
    ''' </summary>
    Public Function dbf_load_into_dataset(ByVal myFileName As String, ByVal myDataSet As DataSet) As Boolean

        Dim b_success As Boolean

        Try
            Using r As New IO.BinaryReader(New IO.FileStream(myFileName, IO.FileMode.Open, IO.FileAccess.Read))
                ' dBase text is single-byte; Latin-1 keeps every byte as one character.
                Dim latin1 As System.Text.Encoding = System.Text.Encoding.GetEncoding(28591)
                Dim recordCount, headerLength, recordLength As Integer
                Dim fieldNames As New List(Of String)
                Dim fieldLengths As New List(Of Integer)
                Dim descriptor(), record() As Byte
                Dim myTable As DataTable
                Dim myRow As DataRow
                Dim i, j, position As Integer

                ' Header: version and date (bytes 0-3), record count (4-7), header length (8-9),
                ' record length (10-11), reserved (12-31).
                r.ReadBytes(4)
                recordCount = r.ReadInt32()
                headerLength = r.ReadUInt16()
                recordLength = r.ReadUInt16()
                r.ReadBytes(20)

                ' 32-byte field descriptors up to the &H0D terminator: name (bytes 0-10, padded with
                ' NUL), type (11), length (16), decimals (17).
                Do While r.BaseStream.Position + 32 <= headerLength
                    descriptor = r.ReadBytes(32)
                    If descriptor(0) = &HD Then Exit Do
                    fieldNames.Add(Trim(latin1.GetString(descriptor, 0, 11).Split(Chr(0))(0)))
                    fieldLengths.Add(descriptor(16))
                Loop

                myTable = myDataSet.Tables.Add(IO.Path.GetFileNameWithoutExtension(Replace(myFileName, "\", "/")))
                For i = 0 To fieldNames.Count - 1
                    myTable.Columns.Add(fieldNames(i), GetType(String))
                Next

                ' Each record starts with its deletion flag; the fields follow in descriptor order.
                ' Records marked deleted are kept so that row numbers stay shape numbers.
                r.BaseStream.Seek(headerLength, IO.SeekOrigin.Begin)
                For i = 1 To recordCount
                    record = r.ReadBytes(recordLength)
                    If record.Length < recordLength Then Exit For
                    myRow = myTable.NewRow
                    position = 1
                    For j = 0 To fieldNames.Count - 1
                        myRow.Item(j) = Trim(latin1.GetString(record, position, fieldLengths(j)))
                        position = position + fieldLengths(j)
                    Next j
                    myTable.Rows.Add(myRow)
                Next i
            End Using
            b_success = True
        Catch ex As Exception
            b_success = False
        End Try
        Return b_success

    End Function

    ''' <summary>
    ''' Deletes the scratch files the program leaves behind: the copies openscen writes into the
    ''' current directory, the "temporar" copies of the file savers (current directory and scenario
    ''' folder) and the .dbf copies made for the map lists in the shape file folder. A file that is
    ''' missing or cannot be deleted is skipped.
    ''' </summary>
    Public Sub DeleteTempFiles()

        Dim tempFiles As New List(Of String)(New String() {"temptmx", "temptmn", "temppdy", "tempwnd", "tempsol", "tempvap", "temppvh", "tempipy", "tempddh", "tempddd", "temporar"})

        If temporary_file <> "" Then tempFiles.Add(temporary_file)
        If gispath <> "" Then
            tempFiles.Add(gispath & "\s_t_r__.dbf")
            tempFiles.Add(gispath & "\c_l_i__.dbf")
        End If

        For Each tempFile As String In tempFiles
            Try
                IO.File.Delete(tempFile)
            Catch ex As Exception
            End Try
        Next

    End Sub

    ''' <summary>
    ''' Shows the model log in frmFortranLog, which reads datapath &amp; logfile when it loads. The
    ''' caller sets ilogsw first: 1 after an unsuccessful run, 2 from the Results menu.
    ''' </summary>
    Public Sub ShowLogFile()

        frmFortranLog.Show()

    End Sub

    ''' <summary>
    ''' Looks once, at start-up, for the text editor DisplayTextFileInEditor starts: notepad.exe on
    ''' Windows, elsewhere the first of mousepad, gedit and leafpad found on the PATH. Returns
    ''' whether one was found.
    ''' </summary>
    Public Function SetupExternalTextEditor() As Boolean

        Dim pathFolder, editorName As String

        misc.ExternalTextEditor = ""
        If System.Environment.OSVersion.Platform = System.PlatformID.Win32NT Then
            misc.ExternalTextEditor = "notepad.exe"
        Else
            For Each editorName In New String() {"mousepad", "gedit", "leafpad"}
                For Each pathFolder In Split(System.Environment.GetEnvironmentVariable("PATH"), IO.Path.PathSeparator)
                    If pathFolder <> "" And misc.ExternalTextEditor = "" Then
                        If IO.File.Exists(IO.Path.Combine(pathFolder, editorName)) Then
                            misc.ExternalTextEditor = IO.Path.Combine(pathFolder, editorName)
                        End If
                    End If
                Next pathFolder
            Next editorName
        End If

        SetupExternalTextEditor = (misc.ExternalTextEditor <> "")

    End Function

    ''' <summary>
    ''' Clears the five weighted climate station slots of one structure: station ID, temperature
    ''' and precipitation weights, and both orographic adjustments.
    ''' </summary>
    Public Sub ClearWtdClimID(ByVal ind As Integer)

        Dim j As Integer

        For j = 1 To 5
            WtdClimID(ind, j) = ""
            TmpWt(ind, j) = ""
            PptWt(ind, j) = ""
            OroTmpAdj(ind, j) = ""
            OroPptAdj(ind, j) = ""
        Next j

    End Sub

End Module
