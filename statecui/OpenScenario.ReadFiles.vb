' Reads scenario input files line by line and passes each keyword/value pair found by
' GetRCUParameters or GetGISParameters to the matching Set routine, which fills module-level state
' shared across this partial module. The string helpers drop text from a '#' comment marker and
' peel off space-delimited tokens. GetFirstDelimitedParameter consumes its ByRef input, so
' repeated calls walk through a line one token at a time. Two splitters break text on a delimiter
' but skip delimiters inside qualifier pairs, one with a regular expression and one with a
' character scan. CheckForRequiredFiles checks the method flags against the precipitation file
' names that have been set, and shows a critical message box for every combination it rejects.
Imports System.Text.RegularExpressions

Partial Module OpenScenario

    ''' <summary>
    ''' Reads on fixed file number 1, so it must not run while another routine holds that number
    ''' open. Lines for which GetRCUParameters returns False are skipped. The function always
    ''' returns True; a missing file makes FileOpen throw rather than return False.
    ''' </summary>
    Public Function ReadRCUFile(ByRef strRCUFileName As String) As Boolean
        Dim strKeyword As String = ""
        Dim strValue As String = ""
        Dim strFileLine As String
        Dim strPath As String

        FileOpen(1, strRCUFileName, OpenMode.Input)
        Do While Not EOF(1)
            strFileLine = LineInput(1)
            If GetRCUParameters(strFileLine, strKeyword, strValue) Then
                strPath = My.Computer.FileSystem.GetFileInfo(strRCUFileName).DirectoryName & "\"
                SetRCUParameters(strKeyword, strValue)
            End If
        Loop
        FileClose(1)

        ' Runs after the loop, so it uses scenario as it stands once every line has been applied.
        ' For example, scenario "abc" gives "abc.log".
        logfile = scenario & ".log"
        Return True
    End Function

    ''' <summary>
    ''' Checks that the file exists before opening it, so a missing file returns False and opens
    ''' nothing. Otherwise it parses like ReadRCUFile, also on file number 1, and returns True.
    ''' </summary>
    Public Function ReadGISFile(ByRef strGISFileName As String) As Boolean
        Dim blnResult As Boolean
        Dim strKeyword As String = ""
        Dim strValue As String = ""
        Dim strFileLine As String

        If My.Computer.FileSystem.FileExists(strGISFileName) Then
            FileOpen(1, strGISFileName, OpenMode.Input)
            Do While Not EOF(1)
                strFileLine = LineInput(1)
                If GetGISParameters(strFileLine, strKeyword, strValue) Then
                    SetGISParameters(strKeyword, strValue)
                End If
            Loop
            FileClose(1)
            blnResult = True
        Else
            blnResult = False
        End If
        Return blnResult
    End Function

    ''' <summary>
    ''' Only resets irf to zero. No file is read and the result is always True.
    ''' </summary>
    Public Function ReadRESERVEFFile() As Boolean
        irf = 0
        Return True
    End Function

    ''' <summary>
    ''' Takes the first space-separated token, ignoring text from the first '#', and leaves the rest
    ''' of the line in strString for the next call.
    ''' </summary>
    Public Function GetFirstParameterFromString(ByRef strString As String) As String
        Return GetFirstDelimitedParameter(strString, " ", "#")
    End Function

    ''' <summary>
    ''' Splits on each delimiter that is followed by an even number of qualifier characters through
    ''' to the end of the string, which places it outside any quoted run. The qualifiers themselves
    ''' stay in the output fields.
    ''' </summary>
    Public Function SmartSplit2(ByVal expression As String, ByVal delimiter As String, ByVal qualifier As String, ByVal ignoreCase As Boolean) As String()
        Dim splitter As Regex
        Dim options As RegexOptions
        ' Tracing a,"b,c",d with delimiter , and qualifier ": the first comma has two quotes after
        ' it (even), so it splits. The inner comma has one quote after it (odd), so it doesn't.
        ' The last comma has none after it, so it splits. The result is a, "b,c", d.
        Dim pattern As String = String.Format("{0}(?=(?:[^{1}]*{1}[^{1}]*{1})*(?![^{1}]*{1}))", Regex.Escape(delimiter), Regex.Escape(qualifier))

        options = RegexOptions.Multiline Or RegexOptions.Compiled
        If ignoreCase Then
            options = options Or RegexOptions.IgnoreCase
        End If
        splitter = New Regex(pattern, options)
        Return splitter.Split(expression)
    End Function

    ''' <summary>
    ''' Scans one character at a time. It flips inQualifier at each qualifier match and cuts a field
    ''' at each delimiter found outside qualifiers, keeping the qualifiers in the output, so
    ''' a,"b,c",d also gives a, "b,c", d. A leading delimiter gives an empty first field. A trailing
    ''' delimiter adds no empty last field, and an empty expression returns an empty array.
    ''' </summary>
    Public Function SmartSplit1(ByVal expression As String, ByVal delimiter As String, ByVal qualifier As String, ByVal ignoreCase As Boolean) As String()
        Dim inQualifier As Boolean = False
        Dim result() As String
        Dim startIndex As Integer = 0
        Dim values As New ArrayList
        Dim i As Integer

        For i = 0 To expression.Length - 1
            ' A Nothing qualifier or delimiter turns that test off. ignoreCase is passed straight
            ' to String.Compare.
            If qualifier IsNot Nothing AndAlso String.Compare(expression.Substring(i, qualifier.Length), qualifier, ignoreCase) = 0 Then
                inQualifier = Not inQualifier
            ElseIf Not inQualifier AndAlso delimiter IsNot Nothing AndAlso String.Compare(expression.Substring(i, delimiter.Length), delimiter, ignoreCase) = 0 Then
                values.Add(expression.Substring(startIndex, i - startIndex))
                ' Moves one character past the delimiter, so the delimiter is treated as a single
                ' character.
                startIndex = i + 1
            End If
        Next

        ' Adds the text after the last delimiter. For "a," startIndex is already 2 here, so the
        ' result is just {"a"}.
        If startIndex < expression.Length Then
            values.Add(expression.Substring(startIndex, expression.Length - startIndex))
        End If

        ' When no values were collected the upper bound is -1, which creates an empty array.
        result = New String(values.Count - 1) {}
        values.CopyTo(result)
        Return result
    End Function

    ''' <summary>
    ''' Returns the first token and rewrites the ByRef strString to whatever follows it. Text from
    ''' the first strComment onward is cut off and the remainder trimmed before the split. With
    ''' delimiter " " and comment "#", the input "  ab cd # x" is cut to "ab cd", returns "ab" and
    ''' leaves "cd". The next call then returns "cd" and leaves "".
    ''' </summary>
    Public Function GetFirstDelimitedParameter(ByRef strString As String, ByRef strDelimiter As String, ByRef strComment As String) As String
        Dim strParameter As String
        Dim iComment As Short
        Dim iDelimiter As Short

        If strString = "" Then
            strString = ""
            strParameter = ""
        Else
            iComment = CShort(InStr(1, strString, strComment))
            ' InStr positions are 1-based and 0 means not found. A line that starts with the
            ' comment marker is emptied at once and yields "".
            Select Case iComment
                Case 0
                Case 1
                    strString = ""
                    Return ""
                Case Else
                    strString = Mid(strString, 1, iComment - 1)
            End Select

            strString = Trim(strString)
            If strString = "" Then
                strString = ""
                strParameter = ""
            Else
                iDelimiter = CShort(InStr(1, strString, strDelimiter))
                ' A delimiter at position 1 returns "" and drops just that character. After Trim
                ' this only happens when the delimiter is not whitespace; for example ",a" with
                ' "," returns "" and leaves "a".
                Select Case iDelimiter
                    Case 0
                        strParameter = strString
                        strString = ""
                    Case 1
                        strParameter = ""
                        strString = Mid(strString, 2)
                    Case Else
                        strParameter = Mid(strString, 1, iDelimiter - 1)
                        strString = Mid(strString, iDelimiter + 1)
                End Select
            End If
        End If
        Return strParameter
    End Function

    ''' <summary>
    ''' Returns everything after the first space of the comment-stripped, trimmed line, not just the
    ''' second word. For example, "key v1 v2 # c" gives "v1 v2". Any extra spaces after the first
    ''' one stay at the front of the result. strFileLine is ByRef and is left holding the stripped,
    ''' trimmed text, except when the line starts with '#', where it is left unchanged. A one-word
    ''' line returns "".
    ''' </summary>
    Public Function GetSecondSpaceDelimitedParameter(ByRef strFileLine As String) As String
        Dim strParameter As String
        Dim iComment As Short
        Dim iSpace As Short
        Dim strComment As String = "#"

        iComment = CShort(InStr(1, strFileLine, strComment))
        If iComment = 1 Then
            strParameter = ""
        Else
            If iComment <> 0 Then
                strFileLine = Mid(strFileLine, 1, iComment - 1)
            End If
            strFileLine = Trim(strFileLine)
            If Len(strFileLine) = 0 Then
                strParameter = ""
            Else
                iSpace = CShort(InStr(1, strFileLine, " "))
                If iSpace = 0 Then
                    strParameter = ""
                Else
                    strParameter = Mid(strFileLine, iSpace + 1)
                End If
            End If
        End If
        Return strParameter
    End Function

    ''' <summary>
    ''' Returns True only for flag combinations whose needed precipitation file name is set. For
    ''' ioption_ 1, iprec_ 1 or 2 needs pptfile and iprec_ 3 to 5 is rejected. For ioption_ 5,
    ''' iprec_ 1 to 5 needs pdyfile. In both cases iprec_ 0 needs no file, and iclim_ must be 0 or
    ''' 1, with the two values handled the same way. For example, ioption_ 1, iclim_ 0, iprec_ 2
    ''' with an empty pptfile shows a message and returns False. Each rejection blocks on a critical
    ''' message box and stores the reply in MyMsgBoxResponse.
    ''' </summary>
    Public Function CheckForRequiredFiles(ByRef ioption_ As Short, ByRef iclim_ As Short, ByRef iprec_ As Short) As Boolean
        Dim blnResult As Boolean

        Select Case ioption_
            Case 0
                MyMsgBoxPrompt = "Error:  Invalid CU method flag. " & CStr(ioption_) & " is not a valid value."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Check Input File"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                blnResult = False
            Case 1
                Select Case iclim_
                    Case 0
                        Select Case iprec_
                            Case 0
                                blnResult = True
                            Case 1, 2
                                ' An empty name counts as not specified.
                                If pptfile = "" Then
                                    MyMsgBoxPrompt = "Error: PPT file not specified."
                                    MyMsgBoxStyle = MsgBoxStyle.Critical
                                    MyMsgBoxTitle = "Check Required Files"
                                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                    blnResult = False
                                Else
                                    blnResult = True
                                End If
                            Case 3, 4, 5
                                MyMsgBoxPrompt = "Error: Invalid precip method selected for BC method."
                                MyMsgBoxStyle = MsgBoxStyle.Critical
                                MyMsgBoxTitle = "Check Required Files"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                blnResult = False
                            Case Else
                                MyMsgBoxPrompt = "Error: Invalid precip method (iprec)."
                                MyMsgBoxStyle = MsgBoxStyle.Critical
                                MyMsgBoxTitle = "Check Required Files"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                blnResult = False
                        End Select
                    Case 1
                        Select Case iprec_
                            Case 0
                                blnResult = True
                            Case 1, 2
                                If pptfile = "" Then
                                    MyMsgBoxPrompt = "Error: PPT file not specified."
                                    MyMsgBoxStyle = MsgBoxStyle.Critical
                                    MyMsgBoxTitle = "Check Required Files"
                                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                    blnResult = False
                                Else
                                    blnResult = True
                                End If
                            Case 3, 4, 5
                                MyMsgBoxPrompt = "Error: Invalid precip method selected for BC method."
                                MyMsgBoxStyle = MsgBoxStyle.Critical
                                MyMsgBoxTitle = "Check Required Files"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                blnResult = False
                            Case Else
                                MyMsgBoxPrompt = "Error: Invalid precip method (iprec)."
                                MyMsgBoxStyle = MsgBoxStyle.Critical
                                MyMsgBoxTitle = "Check Required Files"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                blnResult = False
                        End Select
                    Case Else
                        MyMsgBoxPrompt = "Error: Invalid climate station scenario flag (iclim)."
                        MyMsgBoxStyle = MsgBoxStyle.Critical
                        MyMsgBoxTitle = "Check Required Files"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        blnResult = False
                End Select
            ' Method 2 passes without checking iclim_ or iprec_.
            Case 2
                blnResult = True
            Case 3
                MyMsgBoxPrompt = "Error: Invalid CU method flag. " & CStr(ioption_) & " is not a valid value."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Check Required Files"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                blnResult = False
            Case 4
                MyMsgBoxPrompt = "Error: Invalid CU method flag. " & CStr(ioption_) & " is not a valid value."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Check Required Files"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                blnResult = False
            Case 5
                Select Case iclim_
                    Case 0
                        Select Case iprec_
                            Case 0
                                blnResult = True
                            Case 1, 2, 3, 4, 5
                                If pdyfile = "" Then
                                    MyMsgBoxPrompt = "Error: PDY file not specified."
                                    MyMsgBoxStyle = MsgBoxStyle.Critical
                                    MyMsgBoxTitle = "Check Required Files"
                                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                    blnResult = False
                                Else
                                    blnResult = True
                                End If
                            Case Else
                                MyMsgBoxPrompt = "Error: Invalid precip method (iprec)."
                                MyMsgBoxStyle = MsgBoxStyle.Critical
                                MyMsgBoxTitle = "Check Required Files"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                blnResult = False
                        End Select
                    Case 1
                        Select Case iprec_
                            Case 0
                                blnResult = True
                            Case 1, 2, 3, 4, 5
                                If pdyfile = "" Then
                                    MyMsgBoxPrompt = "Error: PDY file not specified."
                                    MyMsgBoxStyle = MsgBoxStyle.Critical
                                    MyMsgBoxTitle = "Check Required Files"
                                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                    blnResult = False
                                Else
                                    blnResult = True
                                End If
                            Case Else
                                MyMsgBoxPrompt = "Error: Invalid precip method (iprec)."
                                MyMsgBoxStyle = MsgBoxStyle.Critical
                                MyMsgBoxTitle = "Check Required Files"
                                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                                blnResult = False
                        End Select
                    Case Else
                        MyMsgBoxPrompt = "Error: Invalid climate station scenario flag (iclim)."
                        MyMsgBoxStyle = MsgBoxStyle.Critical
                        MyMsgBoxTitle = "Check Required Files"
                        MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                        blnResult = False
                End Select
            ' Values 0, 3, 4 and any value not listed above are all rejected as invalid.
            Case Else
                MyMsgBoxPrompt = "Error: Invalid CU method flag. " & CStr(ioption_) & " is not a valid value."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Check Required Files"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                blnResult = False
        End Select
        Return blnResult
    End Function

End Module
