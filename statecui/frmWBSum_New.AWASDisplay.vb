Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmWBSum_New
	Inherits System.Windows.Forms.Form

    Public Sub DisplayOutputArrayInAWASForm()
        'Purpose: to write the output data to a tab-delimited AWAS import file and open it in Notepad
        Dim FldFileNumSelected As Short, i As Short, j As Short, k As Integer, MonthOffset As Integer
        Dim NumWYrsToDisplay As Short, tempData() As Single, strFile As String

        'If no structure, diversion, reservoir, wells, or prior calls records have been selected then get out of here
        If NumStrFldFileTuplesToDisplayTotal = 0 Then Exit Sub

        'Get out if too much data
        If NumStrFldFileTuplesToDisplayTotal > 100 Then
            ' More than 100 selections leaves without writing or opening any file.
            Exit Sub
        End If

        'Create a file in the application directory for the data with the AWAS header.
        strFile = My.Application.Info.DirectoryPath & "\" & "tmpawasimport.txt"
        If My.Computer.FileSystem.FileExists(strFile) Then
            My.Computer.FileSystem.DeleteFile(strFile)
        End If

        FldFileNumSelected = FreeFile()
        FileOpen(FldFileNumSelected, strFile, OpenMode.Output)
        Try

        'Write header to file
        With frmAWASOutputParametersDialog
            'First how many years of input data to write
            NumWYrsToDisplay = Val(.EndInputYearTextBox.Text) - Val(.BeginInputYearTextBox.Text) + 1
            ' The year count is the end input year minus the begin input year plus one, so 2000 to
            ' 2005 gives 6. If the end year is before the begin year, no year lines are written.
            PrintLine(FldFileNumSelected, VB6.Format(Val(.BeginInputYearTextBox.Text), "####") & vbTab & VB6.Format(Val(.EndInputYearTextBox.Text), "####") & vbTab & VB6.Format(Val(.EndOutputYearTextBox.Text), "####") & vbTab & "monthly")
        End With

        ' Grid row i and the first index of varTSDataToDisplay must refer to the same structure or
        ' well.
        For i = 1 To NumDataViewRecords
            'Add 'distinguisher' where appropriate. 'GW' for groundwater
            'LOG131302_20080513-1 desired: GW Diversion- Orchard
            'result: Diversion- Orchard
            'LOG131302_20080513-1 desired: GW Diversion- Orchard
            'result: GW Diversion- Orchard

            With frmAWASOutputParametersDialog
                'Add the structure or well name to the file first.
                If Trim(.GroundwaterOptionsFlexGrid.get_TextMatrix(i, 2)) = "GW Diversion" Then
                    ' The trailing flag is 0 only when column 2, trimmed, is exactly "GW
                    ' Diversion"; every other row gets 1.
                    PrintLine(FldFileNumSelected, .GroundwaterOptionsFlexGrid.get_TextMatrix(i, 1) & " - " & .GroundwaterOptionsFlexGrid.get_TextMatrix(i, 2) & vbTab & .GroundwaterOptionsFlexGrid.get_TextMatrix(i, 4) & vbTab & 0)
                Else
                    PrintLine(FldFileNumSelected, .GroundwaterOptionsFlexGrid.get_TextMatrix(i, 1) & " - " & .GroundwaterOptionsFlexGrid.get_TextMatrix(i, 2) & vbTab & .GroundwaterOptionsFlexGrid.get_TextMatrix(i, 4) & vbTab & 1)
                End If
                ReDim tempData(12)
                'Then write the data for each year
                For j = 1 To NumWYrsToDisplay   ' over all selected years
                    'First write the calendar year for the current set of data.
                    'LOG157639_20090310-1 AWAS Export feature only exports data for water years.
                    MonthOffset = (j - 1) * 12    ' * 12 for number of months in the year
                    ' Print adds no line end, so the twelve monthly values follow on the same
                    ' line.
                    Print(FldFileNumSelected, VB6.Format(j + Val(.BeginInputYearTextBox.Text) - 1, "####"))
                    ' Each value is scaled by the percentage in grid column 3: a value of 250 with
                    ' 80 there is written as 200.0. Month k of year j is read at index (j - 1) *
                    ' 12 + k, so year 2, month 1 is index 13.
                    For k = 1 To 12    ' 12 months in year
                        'UPGRADE_WARNING: Couldn't resolve default property of object varTSDataToDisplay(i, k, 1, ...). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        'UPGRADE_WARNING: Array has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0F1C9BE1-D9A1-4870-ACDC-38D31D1EDB4A"'
                        Print(FldFileNumSelected, vbTab & VB6.Format(((varTSDataToDisplay(i, MonthOffset + k, 1) * Val(.GroundwaterOptionsFlexGrid.get_TextMatrix(i, 3))) / 100), "#####0.0"))
                    Next k
                    PrintLine(FldFileNumSelected)
                Next j
            End With
        Next i

        Finally
            'Close the file
            FileClose(FldFileNumSelected)
        End Try

        'Display the file in Notepad
        Dim command As String
        ' The path is quoted so a directory containing spaces still opens.
        command = "notepad.exe """
        command = command & strFile & """"
        'Start the program.
        Call Shell(command, AppWinStyle.NormalFocus)

    End Sub

End Class
