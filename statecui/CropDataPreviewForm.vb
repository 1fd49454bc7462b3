''' <summary>
''' Shows the stored characteristics of one crop in a two-column name/value grid. The caller sets
''' CropName before the form loads. The Load handler looks that name up in the crop_characteristics
''' table of the shared PublicFunctions.StateCUSourceDataSet. It copies fields from the first
''' matching row into a new table, one row per parameter, and binds that table to the grid. No
''' service call is made, since every value comes from the in-memory data set.
''' </summary>
Public Class CropDataPreviewForm

    ''' <summary>
    ''' The crop name serves both as the lookup key and as the displayed Crop Name value. It must be
    ''' set through CropName before Load runs.
    ''' </summary>
    Private crop_name As String

    Public Property CropName() As String
        Get
            Return crop_name
        End Get
        Set(ByVal Value As String)
            crop_name = Value
        End Set
    End Property

    Private Sub CropDataPreviewForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Me.Cursor = Cursors.WaitCursor
        Try

        Dim my_row As DataRow
        Dim my_table As DataTable

        ' Create the crop information table
        Dim my_rows() As DataRow = PublicFunctions.StateCUSourceDataSet.Tables("crop_characteristics").Select("crop_name = '" & Replace(crop_name, "'", "''") & "'")

        my_table = New DataTable

        ' define columns
        With my_table
            .Columns.Add("parameter", GetType(String))
            .Columns.Add("value", GetType(String))
        End With

        ' define rows

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Crop Name"
        ' This first row shows crop_name exactly as the caller gave it, not the value stored in
        ' the matched row.
        my_row.Item("value") = crop_name
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Planting Month"
        ' Every value below comes from my_rows(0), so at least one row must match the name. If
        ' several rows match, only the first is shown. Each column name read here must exist in
        ' crop_characteristics, or Item throws.
        my_row.Item("value") = my_rows(0).Item("PlantingMonth")
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Planting Day"
        my_row.Item("value") = my_rows(0).Item("PlantingDay")
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Harvest Month"
        my_row.Item("value") = my_rows(0).Item("HarvestMonth")
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Harvest Day"
        my_row.Item("value") = my_rows(0).Item("HarvestDay")
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Days to Full Cover (not used by Blaney-Criddle, used by PM)"
        my_row.Item("value") = my_rows(0).Item("DaysToFullCover")
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Length of Season"
        my_row.Item("value") = my_rows(0).Item("SeasonLength")
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Temperature Early Moisture (F) (source: generally SCS TR-21)"
        my_row.Item("value") = my_rows(0).Item("EarlyMoistureTempF")
        my_table.Rows.Add(my_row)


        my_row = my_table.NewRow
        my_row.Item("parameter") = "Temperature Late Moisture (F) (source: generally SCS TR-21)"
        my_row.Item("value") = my_rows(0).Item("LateMoistureTempF")
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Management Allowable Deficit Level (source: ASCE Manual 70; parameter not used in StateCU)"
        my_row.Item("value") = my_rows(0).Item("MADLevel")
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Initial Root Zone Depth (ft) (source: ASCE Manual 70)"
        my_row.Item("value") = my_rows(0).Item("RootZoneInit")
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Maximum Root Zone Depth (ft) (source: ASCE Manual 70)"
        my_row.Item("value") = my_rows(0).Item("RootZoneMax")
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Available Water Holding Capacity"
        my_row.Item("value") = my_rows(0).Item("AWHCapacity")
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Maximum Application Depth (inch)"
        my_row.Item("value") = my_rows(0).Item("MaxApplDepth")
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Spring Frost Date Flag (0-mean,1-28 deg,2-32 deg)"
        ' The flag is shown as its raw stored number, and the label supplies the meaning of 0, 1
        ' and 2.
        my_row.Item("value") = my_rows(0).Item("SpringFrostDateFlag")
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Fall Frost Date Flag (0-mean,1-28 deg,2-32 deg)"
        my_row.Item("value") = my_rows(0).Item("FallFrostDateFlag")
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Days between 1st 2nd cuts for alfalfa"
        my_row.Item("value") = my_rows(0).Item("AlfalfaCut2Days")
        my_table.Rows.Add(my_row)

        my_row = my_table.NewRow
        my_row.Item("parameter") = "Days between 2nd 3rd cuts for alfalfa"
        my_row.Item("value") = my_rows(0).Item("AlfalfaCut3Days")
        my_table.Rows.Add(my_row)

        ' Bind the data table to the data grid view
        With DataGridView1
            ' The Columns lookups below rely on the grid creating columns named after the table's
            ' columns when DataSource is set. Renaming a table column without changing these
            ' lookups leaves them Nothing.
            .DataSource = my_table
            With .Columns("parameter")
                .HeaderText = "Parameter Name"
                .Width = 300
                .DisplayIndex = 0
            End With
            With .Columns("value")
                .HeaderText = "Value"
                .Width = 100
                .DisplayIndex = 1
            End With
        End With

        Me.Text = "StateCU: Crop information."

        ' The wait cursor was set before the lookup so that it covers the whole load, and is
        ' restored even when an exception stops it.
        Finally
        Me.Cursor = Cursors.Default
        End Try

    End Sub

End Class
