Option Strict Off
Option Explicit On

Imports System.IO

Partial Module PublicFunctions

  'DataSet for SOURCE data, used when data are going to be copied between data files
  '(e.g., translating from *.DDD to *.PPT)

  ''' <summary>
  ''' Loads a *.VAP file. Lines starting with "#" are comments, the first other non-empty line is
  ''' the header, and every later non-"#" line is a data record. Comments and the header go to
  ''' vap_copied_records, and data go to stations_daily_vap.
  ''' </summary>
  Public Function LoadVAPFileIntoSourceDataset(ByVal myFileName As String) As Boolean
    'Purpose is to load a climate station *.VAP file into the StateCUSourceDataSet dataset
    'Return value is True if loaded successfully, False if an error

    CompleteStateCUFileName(myFileName)

    Try
      ' If the file cannot be opened, the constructor throws before the tables are cleared. Their
      ' previous contents stay and False is returned.
      Using r As New System.IO.StreamReader(myFileName)
        Dim mLineText As String
        Dim mNewRow As DataRow
        Dim mRecordIndex As Integer
        Dim mCopyRecord As Boolean

        'Empty the tables in the dataset
        StateCUSourceDataSet.Tables("vap_copied_records").Clear()
        StateCUSourceDataSet.Tables("stations_daily_vap").Clear()

        'Initialize
        mRecordIndex = 0
        mCopyRecord = False
        ' These sentinels remain only when the file has no header record.
        vapminyr = 9999
        vapmaxyr = 0

        ' ReadLine returns Nothing at end of file, and Len of Nothing is 0, so that final pass
        ' adds nothing. Empty lines are skipped and not copied, so they are dropped on export.
        Do
          mLineText = r.ReadLine()
          If Len(mLineText) > 0 Then
            If Left(mLineText, 1) = "#" Then
              'File comment record, copy directly to exported file
              With StateCUSourceDataSet.Tables("vap_copied_records")
                mNewRow = .NewRow
                ' record_index counts copied lines only. Comments that come after the header still
                ' get the next index and keep their place relative to it.
                mNewRow.Item("record_index") = mRecordIndex
                mNewRow.Item("record_text") = mLineText
                .Rows.Add(mNewRow)
              End With
              mRecordIndex = mRecordIndex + 1
            ElseIf mCopyRecord Then
              Dim mYear As Short
              Dim mMonth As Short
              Dim mID As String
              Dim mDay As Short
              Dim mValue As Single

              'Data rows
              'Load values into the dataset
              mYear = Short.Parse(Trim(Microsoft.VisualBasic.Mid(mLineText, 1, 4)))
              ' Data record layout: year in columns 1-4, month in 7-8, station ID in 10-21. A
              ' blank year or month makes Short.Parse throw.
              mMonth = Short.Parse(Trim(Microsoft.VisualBasic.Mid(mLineText, 7, 2)))
              mID = Trim(Microsoft.VisualBasic.Mid(mLineText, 10, 12))
              ' All 31 days are stored for every month, including days past the end of shorter
              ' months, with whatever value the file holds there.
              For mDay = 1 To 31
                ' Day d is an 8-column field starting at column 22 + (d - 1) * 8. Day 1 starts at
                ' 22 and day 31 at 262, so a full record is 269 columns. A short or blank field
                ' gives an empty string and Single.Parse throws, so the loader returns False with
                ' only the rows read so far.
                mValue = Single.Parse(Trim(Microsoft.VisualBasic.Mid(mLineText, 22 + (mDay - 1) * 8, 8)))
                'Also load data values into the dataset
                With StateCUSourceDataSet.Tables("stations_daily_vap")
                  mNewRow = .NewRow
                  mNewRow.Item("id") = mID
                  mNewRow.Item("year") = mYear
                  mNewRow.Item("month") = mMonth
                  mNewRow.Item("day") = mDay
                  mNewRow.Item("vap_press") = mValue
                  .Rows.Add(mNewRow)
                End With
              Next mDay
            Else
              'Header record
              'Copy directly to the exported file
              With StateCUSourceDataSet.Tables("vap_copied_records")
                mNewRow = .NewRow
                mNewRow.Item("record_index") = mRecordIndex
                mNewRow.Item("record_text") = mLineText
                .Rows.Add(mNewRow)
              End With
              mRecordIndex = mRecordIndex + 1
              ' From here on, every line that is not a comment is read as data.
              mCopyRecord = True

              ' Header layout: min year in columns 7-10, max year in 22-25. End stops the whole
              ' program here instead of returning False, so the Catch below does not handle a bad
              ' header.
              If (Short.TryParse(Mid(mLineText, 7, 4), vapminyr) = False) Then
                MsgBox("Error: could not read min year from header record in file: " & myFileName)
                End
              End If
              If (Short.TryParse(Mid(mLineText, 22, 4), vapmaxyr) = False) Then
                MsgBox("Error: could not read max year from header record in file: " & myFileName)
                End
              End If

              ' Only "cyr" in columns 33-35, in any letter case, sets the calendar-year flag.
              ' Anything else, including a short line, clears it.
              If LCase(Mid(mLineText, 33, 3)) = "cyr" Then
                vapcalyr = True
              Else
                vapcalyr = False
              End If

            End If  'End of Left(mLineText,1)
          End If  'End of Len(mLineText > 0)
        Loop While mLineText IsNot Nothing
        r.Close()
      End Using

      LoadVAPFileIntoSourceDataset = True
    Catch myException As Exception
      ' Any exception ends up here, including a bad data field or a missing table. The tables keep
      ' whatever rows were added before it.
      LoadVAPFileIntoSourceDataset = False
    End Try

  End Function

  ''' <summary>
  ''' Loads a *.SOL file with the same layout and rules as the *.VAP loader, into sol_copied_records
  ''' and stations_daily_sol, with the value in solar_rad.
  ''' </summary>
  Public Function LoadSOLFileIntoSourceDataset(ByVal myFileName As String) As Boolean
    'Purpose is to load a climate station *.SOL file into the StateCUSourceDataSet dataset
    'Return value is True if loaded successfully, False if an error

    CompleteStateCUFileName(myFileName)

    Try
      Using r As New System.IO.StreamReader(myFileName)
        Dim mLineText As String
        Dim mNewRow As DataRow
        Dim mRecordIndex As Integer
        Dim mCopyRecord As Boolean

        'Empty the tables in the dataset
        StateCUSourceDataSet.Tables("sol_copied_records").Clear()
        StateCUSourceDataSet.Tables("stations_daily_sol").Clear()

        'Initialize
        mRecordIndex = 0
        mCopyRecord = False
        solminyr = 9999
        solmaxyr = 0

        Do
          mLineText = r.ReadLine()
          If Len(mLineText) > 0 Then
            If Left(mLineText, 1) = "#" Then
              'File comment record, copy directly to exported file
              With StateCUSourceDataSet.Tables("sol_copied_records")
                mNewRow = .NewRow
                mNewRow.Item("record_index") = mRecordIndex
                mNewRow.Item("record_text") = mLineText
                .Rows.Add(mNewRow)
              End With
              mRecordIndex = mRecordIndex + 1
            ElseIf mCopyRecord Then
              Dim mYear As Short
              Dim mMonth As Short
              Dim mID As String
              Dim mDay As Short
              Dim mValue As Single

              'Data rows
              'Load values into the dataset
              mYear = Short.Parse(Trim(Microsoft.VisualBasic.Mid(mLineText, 1, 4)))
              mMonth = Short.Parse(Trim(Microsoft.VisualBasic.Mid(mLineText, 7, 2)))
              mID = Trim(Microsoft.VisualBasic.Mid(mLineText, 10, 12))
              For mDay = 1 To 31
                ' Same 8-column day fields as the VAP loader: day 1 at column 22, day 31 at 262.
                mValue = Single.Parse(Trim(Microsoft.VisualBasic.Mid(mLineText, 22 + (mDay - 1) * 8, 8)))
                'Also load data values into the dataset
                With StateCUSourceDataSet.Tables("stations_daily_sol")
                  mNewRow = .NewRow
                  mNewRow.Item("id") = mID
                  mNewRow.Item("year") = mYear
                  mNewRow.Item("month") = mMonth
                  mNewRow.Item("day") = mDay
                  mNewRow.Item("solar_rad") = mValue
                  .Rows.Add(mNewRow)
                End With
              Next mDay
            Else
              'Header record
              'Copy directly to the exported file
              With StateCUSourceDataSet.Tables("sol_copied_records")
                mNewRow = .NewRow
                mNewRow.Item("record_index") = mRecordIndex
                mNewRow.Item("record_text") = mLineText
                .Rows.Add(mNewRow)
              End With
              mRecordIndex = mRecordIndex + 1
              mCopyRecord = True

              ' End stops the whole program on a bad header year rather than returning False.
              If (Short.TryParse(Mid(mLineText, 7, 4), solminyr) = False) Then
                MsgBox("Error: could not read min year from header record in file: " & myFileName)
                End
              End If
              If (Short.TryParse(Mid(mLineText, 22, 4), solmaxyr) = False) Then
                MsgBox("Error: could not read max year from header record in file: " & myFileName)
                End
              End If

              If LCase(Mid(mLineText, 33, 3)) = "cyr" Then
                solcalyr = True
              Else
                solcalyr = False
              End If

            End If  'End of Left(mLineText,1)
          End If  'End of Len(mLineText > 0)
        Loop While mLineText IsNot Nothing
        r.Close()
      End Using

      LoadSOLFileIntoSourceDataset = True
    Catch myException As Exception
      LoadSOLFileIntoSourceDataset = False
    End Try

  End Function


  ''' <summary>
  ''' Loads a *.DDD file with the same layout as the *.VAP loader. The 12-column ID is stored as
  ''' wdid and the value as diversion.
  ''' </summary>
  Public Function LoadDDDFileIntoSourceDataset(ByVal myFileName As String) As Boolean
    'Purpose is to load a climate DDD *.DDD file into the StateCUSourceDataSet dataset
    'Return value is True if loaded successfully, False if an error

    CompleteStateCUFileName(myFileName)

    Try
      Using r As New System.IO.StreamReader(myFileName)
        Dim mLineText As String
        Dim mNewRow As DataRow
        Dim mRecordIndex As Integer
        Dim mCopyRecord As Boolean

        'Empty the tables in the dataset
        StateCUSourceDataSet.Tables("ddd_copied_records").Clear()
        StateCUSourceDataSet.Tables("structures_daily_ddd").Clear()

        'Initialize
        mRecordIndex = 0
        mCopyRecord = False
        dddminyr = 9999
        dddmaxyr = 0

        Do
          mLineText = r.ReadLine()
          If Len(mLineText) > 0 Then
            If Left(mLineText, 1) = "#" Then
              'File comment record, copy directly to exported file
              With StateCUSourceDataSet.Tables("ddd_copied_records")
                mNewRow = .NewRow
                mNewRow.Item("record_index") = mRecordIndex
                mNewRow.Item("record_text") = mLineText
                .Rows.Add(mNewRow)
              End With
              mRecordIndex = mRecordIndex + 1
            ElseIf mCopyRecord Then
              Dim mYear As Short
              Dim mMonth As Short
              Dim mWDID As String
              Dim mDay As Short
              Dim mValue As Single

              'Data rows
              'Load values into the dataset
              mYear = Short.Parse(Trim(Mid(mLineText, 1, 4)))
              mMonth = Short.Parse(Trim(Mid(mLineText, 7, 2)))
              mWDID = Trim(Mid(mLineText, 10, 12))
              For mDay = 1 To 31
                ' Day d starts at column 22 + (d - 1) * 8, as in the VAP and SOL loaders.
                mValue = Single.Parse(Trim(Mid(mLineText, 22 + (mDay - 1) * 8, 8)))
                'Also load data values into the dataset
                With StateCUSourceDataSet.Tables("structures_daily_ddd")
                  mNewRow = .NewRow
                  mNewRow.Item("wdid") = mWDID
                  mNewRow.Item("year") = mYear
                  mNewRow.Item("month") = mMonth
                  mNewRow.Item("day") = mDay
                  mNewRow.Item("diversion") = mValue
                  .Rows.Add(mNewRow)
                End With
              Next mDay
            Else
              'Header record
              'Copy directly to the exported file
              With StateCUSourceDataSet.Tables("ddd_copied_records")
                mNewRow = .NewRow
                mNewRow.Item("record_index") = mRecordIndex
                mNewRow.Item("record_text") = mLineText
                .Rows.Add(mNewRow)
              End With
              mRecordIndex = mRecordIndex + 1
              mCopyRecord = True

              ' End stops the whole program on a bad header year rather than returning False.
              If (Short.TryParse(Mid(mLineText, 7, 4), dddminyr) = False) Then
                MsgBox("Error: could not read min year from header record in file: " & myFileName)
                End
              End If
              If (Short.TryParse(Mid(mLineText, 22, 4), dddmaxyr) = False) Then
                MsgBox("Error: could not read max year from header record in file: " & myFileName)
                End
              End If

              If LCase(Mid(mLineText, 33, 3)) = "cyr" Then
                dddcalyr = True
              Else
                dddcalyr = False
              End If

            End If  'End of Left(mLineText,1)
          End If  'End of Len(mLineText > 0)
        Loop While mLineText IsNot Nothing
        r.Close()
      End Using

      LoadDDDFileIntoSourceDataset = True
    Catch myException As Exception
      LoadDDDFileIntoSourceDataset = False
    End Try

  End Function

  ''' <summary>
  ''' Loads a *.PPT file with one data record per station-year holding 12 monthly values. Comments
  ''' and the header are handled as in the daily loaders.
  ''' </summary>
  Public Function LoadPPTFileIntoSourceDataset(ByVal myFileName As String) As Boolean
    'Purpose is to load a climate PPT *.PPT file into the StateCUSourceDataSet dataset
    'Return value is True if loaded successfully, False if an error

    CompleteStateCUFileName(myFileName)

    Try
      Using r As New System.IO.StreamReader(myFileName)
        Dim mLineText As String
        Dim mNewRow As DataRow
        Dim mRecordIndex As Integer
        Dim mCopyRecord As Boolean
        Dim mYear As Integer
        Dim mMonth As Integer
        Dim mValue As Single
        Dim mStationID As String

        'Empty the tables in the dataset
        StateCUSourceDataSet.Tables("ppt_copied_records").Clear()
        StateCUSourceDataSet.Tables("stations_precip").Clear()

        'Initialize
        mRecordIndex = 0
        mCopyRecord = False
        mYear = 0
        mMonth = 0
        mStationID = ""
        mValue = 0

        'Initialize
        pptminyr = 9999
        pptmaxyr = 0

        Do
          mLineText = r.ReadLine()
          If Len(mLineText) > 0 Then
            If Left(mLineText, 1) = "#" Then
              'File comment record, copy directly to exported file
              With StateCUSourceDataSet.Tables("ppt_copied_records")
                mNewRow = .NewRow
                mNewRow.Item("record_index") = mRecordIndex
                mNewRow.Item("record_text") = mLineText
                .Rows.Add(mNewRow)
              End With
              mRecordIndex = mRecordIndex + 1
            ElseIf mCopyRecord Then
              'Data rows
              'Load values into the dataset
              mYear = Short.Parse(Trim(Mid(mLineText, 1, 4)))
              ' Data record layout: year in columns 1-4, station ID in 6-17, then the months.
              ' Unlike the daily files, there is no month field.
              mStationID = Trim(Mid(mLineText, 6, 12))
              For mMonth = 1 To 12
                ' Month m is an 8-column field starting at column 18 + (m - 1) * 8. January starts
                ' at 18 and December at 106, so a full record is 113 columns.
                mValue = Single.Parse(Trim(Mid(mLineText, 18 + (mMonth - 1) * 8, 8)))
                'Also load values into the dataset
                With StateCUSourceDataSet.Tables("stations_precip")
                  mNewRow = .NewRow
                  mNewRow.Item("id") = mStationID
                  mNewRow.Item("year") = mYear
                  mNewRow.Item("month") = mMonth
                  mNewRow.Item("precip") = mValue
                  .Rows.Add(mNewRow)
                End With
              Next mMonth
            Else
              'Header record
              'Copy directly to the exported file
              With StateCUSourceDataSet.Tables("ppt_copied_records")
                mNewRow = .NewRow
                mNewRow.Item("record_index") = mRecordIndex
                mNewRow.Item("record_text") = mLineText
                .Rows.Add(mNewRow)
              End With
              mRecordIndex = mRecordIndex + 1
              mCopyRecord = True
              'Save dimensions and calendar year flags
              pptminyr = Val(Trim(Mid(mLineText, 7, 4)))
              ' Val returns 0 for a blank or non-numeric field instead of failing, so a bad header
              ' year is stored as 0 without an error.
              pptmaxyr = Val(Trim(Mid(mLineText, 22, 4)))

              If LCase(Mid(mLineText, 33, 3)) = "cyr" Then
                pptcalyr = True
              Else
                pptcalyr = False
                ' For a file that is not calendar-year, the stored min year is one more than the
                ' header value. A header min year of 1950 is stored as 1951.
                pptminyr = pptminyr + 1
              End If
            End If  'End of Left(mLineText,1)
          End If  'End of Len(mLineText > 0)
        Loop While mLineText IsNot Nothing
        r.Close()
      End Using

      LoadPPTFileIntoSourceDataset = True
    Catch myException As Exception
      LoadPPTFileIntoSourceDataset = False
    End Try

  End Function

  ''' <summary>
  ''' Loads a *.FD file with one data record per station-year holding four date fields. Comments and
  ''' the header are handled as in the other loaders.
  ''' </summary>
  Public Function LoadFDFileIntoSourceDataset(ByVal myFileName As String) As Boolean
    'Purpose is to load a climate station *.FD file into the StateCUSourceDataSet dataset
    'Return value is True if loaded successfully, False if an error

    CompleteStateCUFileName(myFileName)

    Try
      Using r As New System.IO.StreamReader(myFileName)
        Dim mLineText As String
        Dim mNewRow As DataRow
        Dim mRecordIndex As Integer
        Dim mCopyRecord As Boolean
        Dim mYear As Integer
        Dim mFD28Day As Integer
        Dim mFD28Month As Integer
        Dim mFD32Day As Integer
        Dim mFD32Month As Integer
        Dim mLD32Day As Integer
        Dim mLD32Month As Integer
        Dim mLD28Day As Integer
        Dim mLD28Month As Integer
        Dim mValue As String
        Dim mStationID As String

        'Empty the tables in the dataset
        StateCUSourceDataSet.Tables("fd_copied_records").Clear()
        StateCUSourceDataSet.Tables("stations_frostdate").Clear()

        'Initialize
        mRecordIndex = 0
        mCopyRecord = False
        mYear = 0
        mValue = ""
        mLD28Month = 0
        mLD28Day = 0
        mLD32Month = 0
        mLD32Day = 0
        mFD32Month = 0
        mFD32Day = 0
        mFD28Month = 0
        mFD28Day = 0
        mStationID = ""
        fdminyr = 9999
        fdmaxyr = 0

        Do
          mLineText = r.ReadLine()
          If Len(mLineText) > 0 Then
            If Left(mLineText, 1) = "#" Then
              'File comment record, copy directly to exported file
              With StateCUSourceDataSet.Tables("fd_copied_records")
                mNewRow = .NewRow
                mNewRow.Item("record_index") = mRecordIndex
                mNewRow.Item("record_text") = mLineText
                .Rows.Add(mNewRow)
              End With
              mRecordIndex = mRecordIndex + 1
            ElseIf mCopyRecord Then
              'Read data records, make sure all records start on a new line by the calling function!
              'Data rows 
              mYear = Short.Parse(Trim(Mid(mLineText, 1, 4)))
              ' Data record layout: year in columns 1-4, station ID in 6-17, then four 8-column
              ' date fields starting at columns 18, 26, 34 and 42.
              mStationID = Trim(Mid(mLineText, 6, 12))
              'FD28
              mValue = Trim(Mid(mLineText, 18, 8))
              ' A field starting with "-999" marks a missing date, and both month and day are then
              ' stored as -999.
              If Left(mValue, 4) = "-999" Then
                mFD28Month = -999
                mFD28Day = -999
              Else
                ' Month is the first two characters and day the last two of the trimmed field, so
                ' the month needs two digits. A field whose trimmed text starts with "04" and ends
                ' with "25" gives month 4, day 25.
                mFD28Month = Short.Parse(Left(mValue, 2))
                mFD28Day = Short.Parse(Right(mValue, 2))
              End If
              'FD32
              mValue = Trim(Mid(mLineText, 14 + 12, 8))
              If Left(mValue, 4) = "-999" Then
                mFD32Month = -999
                mFD32Day = -999
              Else
                mFD32Month = Short.Parse(Left(mValue, 2))
                mFD32Day = Short.Parse(Right(mValue, 2))
              End If
              'LD32
              mValue = Trim(Mid(mLineText, 14 + 20, 8))
              If Left(mValue, 4) = "-999" Then
                mLD32Month = -999
                mLD32Day = -999
              Else
                mLD32Month = Short.Parse(Left(mValue, 2))
                mLD32Day = Short.Parse(Right(mValue, 2))
              End If
              'LD28
              mValue = Trim(Mid(mLineText, 14 + 28, 8))
              If Left(mValue, 4) = "-999" Then
                mLD28Month = -999
                mLD28Day = -999
              Else
                mLD28Month = Short.Parse(Left(mValue, 2))
                mLD28Day = Short.Parse(Right(mValue, 2))
              End If

              'Also load values into the dataset
              With StateCUSourceDataSet.Tables("stations_frostdate")
                mNewRow = .NewRow
                mNewRow.Item("id") = mStationID
                mNewRow.Item("year") = mYear
                ' The four date fields are stored in file order: the first into l28m/l28d, the
                ' second into l32m/l32d, the third into f32m/f32d and the fourth into f28m/f28d.
                ' Changing either side of this mapping changes which frost date a column holds.
                mNewRow.Item("l28m") = mFD28Month
                mNewRow.Item("l28d") = mFD28Day
                mNewRow.Item("l32m") = mFD32Month
                mNewRow.Item("l32d") = mFD32Day
                mNewRow.Item("f32m") = mLD32Month
                mNewRow.Item("f32d") = mLD32Day
                mNewRow.Item("f28m") = mLD28Month
                mNewRow.Item("f28d") = mLD28Day
                .Rows.Add(mNewRow)
              End With
            Else
              'Copy directly to the exported file
              With StateCUSourceDataSet.Tables("fd_copied_records")
                mNewRow = .NewRow
                mNewRow.Item("record_index") = mRecordIndex
                mNewRow.Item("record_text") = mLineText
                .Rows.Add(mNewRow)
              End With
              mRecordIndex = mRecordIndex + 1
              mCopyRecord = True

              ' Val returns 0 for a non-numeric field, so a bad header year is stored as 0 without
              ' an error. No calendar-year flag is read for this file.
              fdminyr = Val(Trim(Mid(mLineText, 7, 4)))
              fdmaxyr = Val(Trim(Mid(mLineText, 22, 4)))

            End If  'End of first comment character
          End If  'End of length > 0
        Loop While mLineText IsNot Nothing

        r.Close()
      End Using

      LoadFDFileIntoSourceDataset = True
    Catch myException As Exception
      LoadFDFileIntoSourceDataset = False
    End Try

  End Function

  ''' <summary>
  ''' Loads a *.CCH file. There is no header record: every non-empty line not starting with "#" is a
  ''' crop record.
  ''' </summary>
  Public Function LoadCCHFileIntoSourceDataset(ByVal myFileName As String) As Boolean
    'Purpose is to load a climate station *.CCH file into the StateCUSourceDataSet dataset
    'Return value is True if loaded successfully, False if an error

    CompleteStateCUFileName(myFileName)

    Try
      Using r As New System.IO.StreamReader(myFileName)
        Dim mLineText As String
        Dim mNewRow As DataRow

        Dim mRecordIndex As Integer
        Dim mRecordCount As Integer

        'Empty the tables in the dataset
        StateCUSourceDataSet.Tables("cch_copied_records").Clear()
        StateCUSourceDataSet.Tables("crop_characteristics").Clear()

        mRecordIndex = 0
        mRecordCount = 0

        Do
          mLineText = r.ReadLine()

          'Load pertinent header data such as crop name, year, etc,
          If Len(mLineText) > 0 Then
            If Left(mLineText, 1) = "#" Then
              'File comment record, copy directly to exported file
              With StateCUSourceDataSet.Tables("cch_copied_records")
                mNewRow = .NewRow
                mNewRow.Item("record_index") = mRecordIndex
                mNewRow.Item("record_text") = mLineText
                .Rows.Add(mNewRow)
              End With
              mRecordIndex = mRecordIndex + 1
            Else
              '*.CCH files are variable format so use default column sizes from state variables form
              '(this process is not very robust sine new unexpected formats will not be handled properly)

              mRecordCount = mRecordCount + 1
              'Load values into the dataset
              With StateCUSourceDataSet.Tables("crop_characteristics")
                mNewRow = .NewRow
                ' Crop name is columns 1-30. Columns 31-38 are not read.
                mNewRow.Item("crop_name") = Trim(Mid(mLineText, 1, 30))
                ' crop_index is 1-based and counts crop records only. Comment lines do not advance
                ' it.
                mNewRow.Item("crop_index") = mRecordCount
                ' Each value is a 5-column field on a 6-column stride, from column 39 up to 123
                ' for FallFrostDateFlag. Val turns a blank or missing field into 0, so a short
                ' line loads with zeros instead of failing.
                mNewRow.Item("PlantingMonth") = Val(Trim(Mid(mLineText, 39, 5)))
                mNewRow.Item("PlantingDay") = Val(Trim(Mid(mLineText, 45, 5)))
                mNewRow.Item("HarvestMonth") = Val(Trim(Mid(mLineText, 51, 5)))
                mNewRow.Item("HarvestDay") = Val(Trim(Mid(mLineText, 57, 5)))
                mNewRow.Item("DaysToFullCover") = Val(Trim(Mid(mLineText, 63, 5)))
                mNewRow.Item("SeasonLength") = Val(Trim(Mid(mLineText, 69, 5)))
                mNewRow.Item("EarlyMoistureTempF") = Val(Trim(Mid(mLineText, 75, 5)))
                mNewRow.Item("LateMoistureTempF") = Val(Trim(Mid(mLineText, 81, 5)))
                mNewRow.Item("MADLevel") = Val(Trim(Mid(mLineText, 87, 5)))
                mNewRow.Item("RootZoneInit") = Val(Trim(Mid(mLineText, 93, 5)))
                mNewRow.Item("RootZoneMax") = Val(Trim(Mid(mLineText, 99, 5)))
                mNewRow.Item("AWHCapacity") = Val(Trim(Mid(mLineText, 105, 5)))
                mNewRow.Item("MaxApplDepth") = Val(Trim(Mid(mLineText, 111, 5)))
                mNewRow.Item("SpringFrostDateFlag") = Val(Trim(Mid(mLineText, 117, 5)))
                mNewRow.Item("FallFrostDateFlag") = Val(Trim(Mid(mLineText, 123, 5)))
                'If alfalfa, read additional values
                If Left(mLineText, 7) = "ALFALFA" Then
                  ' The match is case-sensitive on the first seven characters, so any name
                  ' beginning with "ALFALFA" reads the two cutting fields at columns 129 and 135.
                  ' Other crops leave these columns unset.
                  mNewRow.Item("AlfalfaCut2Days") = Val(Trim(Mid(mLineText, 129, 5)))
                  mNewRow.Item("AlfalfaCut3Days") = Val(Trim(Mid(mLineText, 135, 5)))
                End If
                .Rows.Add(mNewRow)
              End With

            End If  'End of left(mLineText,1)
          End If  'end of len(mLineText)>0
        Loop While mLineText IsNot Nothing
        r.Close()
      End Using

      LoadCCHFileIntoSourceDataset = True
    Catch myException As Exception
      LoadCCHFileIntoSourceDataset = False
    End Try

  End Function

End Module
