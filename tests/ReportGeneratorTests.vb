Imports System.Reflection

''' <summary>
''' Results › Time Series Data Report Generator (frmWBSum_New) on a .bd1 the test writes in the
''' model's binary layout: rows chosen through the grid's floating lists, then the Summary
''' (TMPSUM.TXT) and the Tabular report's tab-delimited export.
''' </summary>
Public Class ReportGeneratorTests

    ''' <summary>
    ''' Two structures, S1 FIRST DITCH and S2 SECOND DITCH, monthly 1990-1991. Per structure s, year
    ''' index y (0, 1) and month m: Potential Crop ET = m / 2 (ACFT), Irrigation Water Reqt = s * m + y
    ''' (ACFT) and Total Irrigated Acreage = 100 * s (ACRE). Their Structure Index values count from
    ''' firstIndex.
    ''' </summary>
    Private Shared Function WriteBd1(Optional firstIndex As Integer = 1) As String
        Dim name As String = Path.Combine(Path.GetTempPath(), "statecui-test-" & Guid.NewGuid().ToString("N") & ".bd1")
        Dim ascii As Func(Of String, Integer, Byte()) = Function(value, length) System.Text.Encoding.ASCII.GetBytes(value.PadRight(length).Substring(0, length))
        Dim tsVars = {Tuple.Create("I", "Year", ""), Tuple.Create("I", "Month Index", ""), Tuple.Create("I", "Structure Index", ""),
                      Tuple.Create("R", "Potential Crop ET", "ACFT"), Tuple.Create("R", "Irrigation Water Reqt", "ACFT"), Tuple.Create("R", "Total Irrigated Acreage", "ACRE")}
        Using w As New BinaryWriter(File.Create(name))
            ' Structures, time steps, structure variables, time-series variables, steps per year.
            For Each count As Integer In {2, 24, 2, tsVars.Length, 12}
                w.Write(count)
            Next
            For Each strVar In {Tuple.Create("Structure ID", 12), Tuple.Create("Structure Name", 24)}
                w.Write(CByte(AscW("C"c))) : w.Write(strVar.Item2) : w.Write(ascii(strVar.Item1, 24)) : w.Write(1) : w.Write(ascii(strVar.Item1, 60))
            Next
            For Each tsVar In tsVars
                w.Write(CByte(AscW(tsVar.Item1))) : w.Write(4) : w.Write(ascii(tsVar.Item2, 24)) : w.Write(1) : w.Write(ascii(tsVar.Item3, 10))
            Next
            w.Write(ascii("S1", 12)) : w.Write(ascii("FIRST DITCH", 24))
            w.Write(ascii("S2", 12)) : w.Write(ascii("SECOND DITCH", 24))
            For s As Integer = 1 To 2
                For y As Integer = 0 To 1
                    For m As Integer = 1 To 12
                        w.Write(1990 + y) : w.Write(m) : w.Write(s - 1 + firstIndex)
                        w.Write(CSng(m / 2)) : w.Write(CSng(s * m + y)) : w.Write(CSng(100 * s))
                    Next
                Next
            Next
        End Using
        Return name
    End Function

    ''' <summary>Opens the report generator from the Results menu and browses to the .bd1.</summary>
    Private Shared Function OpenReportGenerator(bd1 As String) As statecui.frmWBSum_New
        MainForm().wbsum_new_Click(Nothing, EventArgs.Empty)
        Dim report As statecui.frmWBSum_New = statecui.My.MyProject.Forms.frmWBSum_New
        Using New FileDialogAnswerer(report.CommonDialog1Open, bd1)
            report.BrowseCommandButton.PerformClick()
        End Using
        Assert.Equal(bd1, report.Text1.Text)
        Return report
    End Function

    ''' <summary>Clicks a data-view grid cell as the user does, so the form floats its list over it.</summary>
    Private Shared Sub ClickCell(grid As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid, row As Integer, col As Integer)
        Dim view As DataGridView = grid.Controls.OfType(Of DataGridView)().Single()
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(view, {New DataGridViewCellEventArgs(col, row)})
    End Sub

    ''' <summary>Adds a row and picks its structure and field from the lists floated over its cells.</summary>
    Private Shared Sub AddRow(report As statecui.frmWBSum_New, structureName As String, field As String)
        report.AddRecordCommandButton.PerformClick()
        Dim row As Integer = statecui.Dimensions.NumDataViewRecords
        ClickCell(report.DataViewOptionsFlexGrid, row, 2)
        Assert.True(report.StructureListComboBox.Visible)
        report.StructureListComboBox.SelectedIndex = report.StructureListComboBox.FindStringExact(structureName)
        ClickCell(report.DataViewOptionsFlexGrid, row, 4)
        Assert.True(report.FieldListComboBox.Visible)
        report.FieldListComboBox.SelectedIndex = report.FieldListComboBox.Items.Cast(Of String)().ToList().FindIndex(Function(name) name.Trim() = field)
        Assert.Equal(structureName, report.DataViewOptionsFlexGrid.get_TextMatrix(row, 2))
        Assert.Equal(field, report.DataViewOptionsFlexGrid.get_TextMatrix(row, 4).Trim())
    End Sub

    ''' <summary>Closes the report generator, answering its question about unsaved rows.</summary>
    Private Shared Sub CloseReport(report As statecui.frmWBSum_New)
        Using New MessageBoxAnswerer(DialogResult.Yes)
            report.Close()
        End Using
    End Sub

    Private Shared Function SummaryFile() As String
        Return Path.Combine(statecui.My.MyProject.Application.Info.DirectoryPath, "TMPSUM.TXT")
    End Function

    <Fact>
    Public Sub TheSummaryTotalsVolumesAndAveragesAreasPerYear()
        Dim bd1 As String = WriteBd1()
        File.Delete(SummaryFile())
        Dim editor As String = statecui.misc.ExternalTextEditor
        ' The summary is handed to the text editor; here an editor that opens no window.
        statecui.misc.ExternalTextEditor = "/bin/true"
        Dim report As statecui.frmWBSum_New = OpenReportGenerator(bd1)
        Try
            AddRow(report, "S2 (SECOND DITCH)", "Irrigation Water Reqt")
            AddRow(report, "S2 (SECOND DITCH)", "Total Irrigated Acreage")

            report.SummaryButton.PerformClick()

            ' One block per row, each after its "Time Series Identifier" line.
            Dim blocks As String() = File.ReadAllText(SummaryFile()).Split({"Time Series Identifier"}, StringSplitOptions.None).Skip(1).ToArray()
            Assert.Equal(2, blocks.Length)
            Dim volume As String() = blocks(0).Split({vbCrLf, vbLf}, StringSplitOptions.None)
            Assert.Contains("Description             = SECOND DITCH", volume)
            Assert.Contains(volume, Function(line) line.StartsWith("Year    Jan") AndAlso line.EndsWith("    Total"))
            Assert.Contains("1990     2.000     4.000     6.000     8.000    10.000    12.000    14.000    16.000    18.000    20.000    22.000    24.000   156.000", volume)
            Assert.Contains(volume, Function(line) line.StartsWith("1991     3.000") AndAlso line.EndsWith("   168.000"))
            Assert.Contains(volume, Function(line) line.StartsWith("Mean ") AndAlso line.EndsWith("   162.000 "))
            Dim area As String() = blocks(1).Split({vbCrLf, vbLf}, StringSplitOptions.None)
            Assert.Contains(area, Function(line) line.StartsWith("Year    Jan") AndAlso line.EndsWith("  Average"))
            Assert.Contains(area, Function(line) line.StartsWith("1991   200.000") AndAlso line.EndsWith("   200.000"))
            CloseReport(report)

            ' Structure Index values that count from 0 still give each structure its own series.
            report = OpenReportGenerator(WriteBd1(0))
            AddRow(report, "S2 (SECOND DITCH)", "Irrigation Water Reqt")
            report.SummaryButton.PerformClick()
            Assert.Contains("1990     2.000     4.000     6.000     8.000    10.000    12.000    14.000    16.000    18.000    20.000    22.000    24.000   156.000", File.ReadAllLines(SummaryFile()))
        Finally
            statecui.misc.ExternalTextEditor = editor
            CloseReport(report)
        End Try
    End Sub

    <Fact>
    Public Sub TheTabularReportExportsTheChosenYearsOfEachStructure()
        Dim bd1 As String = WriteBd1()
        Dim export As String = Path.ChangeExtension(bd1, ".txt")
        Dim report As statecui.frmWBSum_New = OpenReportGenerator(bd1)
        Try
            AddRow(report, "S1 (FIRST DITCH)", "Irrigation Water Reqt")
            AddRow(report, "S2 (SECOND DITCH)", "Irrigation Water Reqt")
            report.BeginYearList.SelectedIndex = 1

            Dim headings As New List(Of String)
            Using New OnShown(Of statecui.TabularReportForm)(
                Sub(tabular)
                    headings.Add(tabular.TabularReportGrid.TextMatrix(0, 1))
                    headings.Add(tabular.TabularReportGrid.TextMatrix(0, 2))
                    Using New FileDialogAnswerer(tabular.CommonDialog1Save, export)
                        tabular.ExportButton.PerformClick()
                    End Using
                    tabular.Close()
                End Sub)
                report.TabularDataButton.PerformClick()
            End Using

            Assert.Equal({"S1 (FIRST DITCH)", "S2 (SECOND DITCH)"}, headings)
            Dim lines As String() = File.ReadAllLines(export)
            Assert.Equal(12, lines.Length)
            Assert.Equal("1991-01" & vbTab & "     2.00" & vbTab & "     3.00" & vbTab, lines(0))
            Assert.Equal("1991-12", lines(11).Split(vbTab)(0))
            Assert.Equal(90.0, lines.Sum(Function(line) Double.Parse(line.Split(vbTab)(1), Globalization.CultureInfo.InvariantCulture)))
            Assert.Equal(168.0, lines.Sum(Function(line) Double.Parse(line.Split(vbTab)(2), Globalization.CultureInfo.InvariantCulture)))
        Finally
            CloseReport(report)
        End Try
    End Sub

    <Fact>
    Public Sub ASummaryWithNoRowsChosenSaysSoAndWritesNothing()
        Dim report As statecui.frmWBSum_New = OpenReportGenerator(WriteBd1())
        File.Delete(SummaryFile())
        Try
            Using answers As New MessageBoxAnswerer()
                report.SummaryButton.PerformClick()
                Assert.Contains("Error: The data view options grid is empty.  You must add data rows from the binary file before creating a report.", answers.Texts)
            End Using
            Assert.False(File.Exists(SummaryFile()))
        Finally
            CloseReport(report)
        End Try
    End Sub
End Class
