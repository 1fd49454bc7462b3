Imports System.Reflection

Public Class MapTests

    ''' <summary>The X and Y of point record n of a shapefile (point records are 28 bytes each).</summary>
    Private Shared Function PointOfRecord(shapeFile As String, n As Integer) As Double()
        Dim bytes As Byte() = File.ReadAllBytes(shapeFile)
        Dim at As Integer = 100 + (n - 1) * 28 + 12
        Return {BitConverter.ToDouble(bytes, at), BitConverter.ToDouble(bytes, at + 8)}
    End Function

    <Fact>
    Public Sub ARightClickOnAStationIdentifiesItAndSelectsItsListEntry()
        Dim main As statecui.initfm = MainForm()
        Dim folder As String = OpenCopyOfSample("climate")
        Dim entry As ListViewItem = main.ListView1.Items.Cast(Of ListViewItem)().First(Function(item) item.SubItems(1).Text = "3553")
        Dim featureId As Integer = CInt(entry.Tag)
        Dim station As Double() = PointOfRecord(Path.Combine(folder, "climsample_stations.shp"), featureId)

        ' The map's layers as mapload adds them: climate stations on top, structures under them.
        Assert.Equal(featureId, main.Map1.Layers(0).Find("FeatureID=" & Str(featureId)).FeatureID)
        Assert.Null(main.Map1.Layers(0).Find("FeatureID= 99"))

        ' The pixel of the station, from the map's own conversion of two pixels.
        Dim origin As Object = main.Map1.ToMapPoint(0, 0)
        Dim unit As Object = main.Map1.ToMapPoint(100, 100)
        Dim x As Single = CSng((station(0) - origin.X) / (unit.X - origin.X) * 100)
        Dim y As Single = CSng((station(1) - origin.Y) / (unit.Y - origin.Y) * 100)
        Dim mouseDown As MethodInfo = GetType(statecui.initfm).GetMethod("Map1_MouseDownEvent", BindingFlags.NonPublic Or BindingFlags.Instance)
        main.ListView1.Items(0).Selected = True

        mouseDown.Invoke(main, {main.Map1, New AxMapObjectsLT._DMapEvents_MouseDownEvent(2, 0, CInt(x), CInt(y))})

        Assert.Same(entry, main.ListView1.SelectedItems(0))
        Using answers As New MessageBoxAnswerer()
            mouseDown.Invoke(main, {main.Map1, New AxMapObjectsLT._DMapEvents_MouseDownEvent(2, 0, CInt(x) + 60, CInt(y) + 60)})
            Assert.Single(answers.Texts)
        End Using
    End Sub
End Class
