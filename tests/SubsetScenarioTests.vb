''' <summary>
''' Subset scenarios are created from a sample opened as the current scenario, and each test reads
''' the files written to a sibling folder named after the subset. The station and structure cases
''' check that record lines carry only the chosen IDs and that the new .rcu names the new files. An
''' empty selection is refused with a message and writes no folder.
''' </summary>
Public Class SubsetScenarioTests

    Private Shared Function DataIds(fileName As String) As List(Of String)
        ' Data lines are taken to be those not starting with "#", longer than 17 characters and
        ' starting with a 4-digit year. Their IDs are columns 6–17, trimmed, kept in first-seen
        ' order with no repeats.
        Return File.ReadAllLines(fileName).Where(Function(line) Not line.StartsWith("#") AndAlso line.Length > 17 AndAlso IsNumeric(Mid(line, 1, 4))).Select(Function(line) Trim(Mid(line, 6, 12))).Distinct().ToList()
    End Function

    <Fact>
    Public Sub ASubsetOfTwoStationsWritesFilesHoldingOnlyThoseTwo()
        Dim folder As String = OpenCopyOfSample("climate")
        CreateSubset("twostations", "3005", "3553")

        Dim subset As String = Path.Combine(Path.GetDirectoryName(folder), "twostations")
        ' Non-comment lines of the .cli file begin with a 12-column station ID.
        Assert.Equal({"3005", "3553"}, File.ReadAllLines(Path.Combine(subset, "twostations.cli")).Where(Function(line) Not line.StartsWith("#")).Select(Function(line) Trim(Mid(line, 1, 12))))
        Assert.Equal({"3005", "3553"}, DataIds(Path.Combine(subset, "twostations.tmp")))
        Assert.Equal({"3005", "3553"}, DataIds(Path.Combine(subset, "twostations.fd")))
        Assert.Contains("ClimateStation = twostations.cli", File.ReadAllLines(Path.Combine(subset, "twostations.rcu")))
    End Sub

    <Fact>
    Public Sub AStructureSubsetKeepsOnlyTheChosenStructuresAndTheirWaterRights()
        Dim folder As String = OpenCopyOfSample("structure")
        CreateSubset("twostructures", "0300905", "0301302")

        Dim subset As String = Path.Combine(Path.GetDirectoryName(folder), "twostructures")
        Dim str As String() = File.ReadAllLines(Path.Combine(subset, "twostructures.str"))
        ' Lines longer than 60 characters are the structures' records, which keeps their shorter
        ' station weight lines out of the ID list.
        Assert.Equal({"0300905", "0301302"}, str.Where(Function(line) Not line.StartsWith("#") AndAlso line.Length > 60).Select(Function(line) Trim(Mid(line, 1, 12))))
        Dim ddr As String() = File.ReadAllLines(Path.Combine(subset, "twostructures.ddr"))
        ' The subset's water rights must match the first two lines of the sample's .ddr exactly.
        Assert.Equal(File.ReadAllLines(Path.Combine(folder, "strsample.ddr")).Take(2), ddr)
    End Sub

    <Fact>
    Public Sub ASubsetWithNothingChosenIsRefused()
        Dim folder As String = OpenCopyOfSample("climate")
        Dim dialog As New statecui.frmCreateNew
        dialog.Show()
        dialog.txtName.Text = "nothing"

        Using answers As New MessageBoxAnswerer()
            dialog.cmdCreate.PerformClick()
            Assert.StartsWith("Nothing is selected.", answers.Texts.Single())
        End Using
        dialog.Close()

        ' A refused subset must not create its folder.
        Assert.False(Directory.Exists(Path.Combine(Path.GetDirectoryName(folder), "nothing")))
    End Sub
End Class
