''' <summary>
''' A window for editing a table of monthly values. Before showing it, the caller sets three label
''' texts, a window title and a DataTable through the properties and SetDataSource. On Load these
''' are copied into the controls, the grid is bound to the table, and its columns are styled:
''' columns 0 and 1 are frozen and read-only, 2 to 13 are editable, and 14 is hidden. Save and Exit
''' set SaveMe and close the form, so the caller reads SaveMe afterwards to learn which way the user
''' left. Menu items pass the grid to copy, paste, scale and shift helpers.
''' </summary>
Friend Class MonthlyEditableGrid
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' These string fields are read only in Load, so values set after the form has loaded never
	''' reach the labels or caption.
	''' </summary>
	Private strLabel1 As String 'for the label 1
	Private strLabel2 As String 'for the label 2
    Private strLabel3 As String 'FOR THE LABEL 3
    Private strWindowTitle As String 'FOR THE WINDOW TITLE
    ''' <summary>
    ''' Load resets this to False, and only the Save menu sets it to True, so any other way of
    ''' closing reports no save.
    ''' </summary>
    Private boolSaveMe As Boolean 'flag to determine if changes should be saved.
    Private dtDivData As DataTable 'data table to fill the grid from

    Public Property Label1String() As String
        Get
            Return strLabel1
        End Get
        Set(ByVal value As String)
            strLabel1 = value
        End Set
    End Property

    Public Property Label2String() As String
        Get
            Return strLabel2
        End Get
        Set(ByVal value As String)
            strLabel2 = value
        End Set
    End Property

    Public Property Label3String() As String
        Get
            Return strLabel3
        End Get
        Set(ByVal value As String)
            strLabel3 = value
        End Set
    End Property

    Public Property WindowTitleString() As String
        Get
            Return strWindowTitle
        End Get
        Set(ByVal value As String)
            strWindowTitle = value
        End Set
    End Property

    Public Property SaveMe() As Boolean
        Get
            Return boolSaveMe
        End Get
        Set(ByVal value As Boolean)
            boolSaveMe = value
        End Set
    End Property

    ''' <summary>
    ''' Only the reference is stored, and binding happens in Load, so this must be called before the
    ''' form is shown. Grid edits then change this same table object.
    ''' </summary>
    Public Sub SetDataSource(ByRef MyDataTable As DataTable)
        dtDivData = MyDataTable
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        If DataGridView1.SelectedCells Is Nothing Then Exit Sub
        copyToClipboard(DataGridView1)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        If DataGridView1.SelectedCells Is Nothing Then Exit Sub
        pasteFromClipboardCSV(DataGridView1)
    End Sub

    Private Sub ScalemultiplyByFactorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScalemultiplyByFactorToolStripMenuItem.Click
        If DataGridView1.SelectedCells Is Nothing Then Exit Sub
        ScaleDataGridViewSelection(DataGridView1)
    End Sub
    Private Sub ShiftaddAScalarValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShiftaddAScalarValueToolStripMenuItem.Click
        If DataGridView1.SelectedCells Is Nothing Then Exit Sub
        ShiftDataGridViewSelection(DataGridView1)
    End Sub
    Private Sub MonthlyEditableGrid_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim intI As Short

        Label1.Text = strLabel1
        Label2.Text = strLabel2
        Label3.Text = strLabel3
        Me.Text = strWindowTitle

        ' Resetting here means a form shown again starts as unsaved, whatever an earlier session
        ' left behind.
        Me.boolSaveMe = False

        With DataGridView1
            ' Binding comes first because the grid creates its columns from the table. The table
            ' therefore needs at least 15 columns, or indexing Columns(14) below throws.
            .DataSource = dtDivData
            ' Freezing the first two columns keeps the row identifiers in view while the user
            ' scrolls across the twelve month columns.
            With .Columns(0) 'the month
                .ReadOnly = True
                .Frozen = True
                .Width = 40
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .DefaultCellStyle.BackColor = Color.LightGray
            End With
            With .Columns(1) 'MONTH DATE COLUMN
                .ReadOnly = True
                .Frozen = True
                .Width = 80
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                .DefaultCellStyle.BackColor = Color.LightGray
            End With
            ' Columns 2 through 13 are the twelve month values, and these are the only cells the
            ' user can type in.
            For intI = 2 To 13
                With .Columns(intI) 'MONTHS
                    .ReadOnly = False
                    .Frozen = False
                    .Width = 40
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                End With
            Next intI
            ' The totals column is hidden from view but stays in the table.
            With .Columns(14) 'MONTHLY TOTALS
                .Visible = False
            End With

            ' Rows cannot be added or removed, so the grid keeps the table's row count.
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
        End With

    End Sub

    Private Sub MonthlyEditableGrid_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If frmStrucInfo.Visible Then
            frmStrucInfo.ListView2.Focus()
        End If
    End Sub

    Public Sub SaveToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SaveToolStripMenuItem.Click
        ' The flag is set before Close so that it is already True when FormClosed runs and when
        ' the caller checks it.
        Me.boolSaveMe = True
        If frmStrucInfo.Visible Then
            frmStrucInfo.ListView2.Focus()
        End If
        Me.Close()
    End Sub

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        ' Exit behaves like closing with the window box, because the flag is cleared here as well.
        Me.boolSaveMe = False
        If frmStrucInfo.Visible Then
            frmStrucInfo.ListView2.Focus()
        End If
        Me.Close()
    End Sub

    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        'figure out the input file used for this run

        If presw = 1 Then
            InpFile1 = ddhfile
        ElseIf presw = 2 Then
            InpFile1 = pvhfile
        End If

        frmInputFileInfo.Show()

    End Sub
    Public Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click

        Dim strYAxisTitle As String
        Dim strXAxisTitle As String
        Dim strChartTitle As String
        Dim strTemplate As String

        ' This sets the shared chart flag before the titles are built.
        intChartFlag = 5


        ' Cases 1 and 2 produce the same titles: the Y axis text comes from Label3, the X axis is
        ' Date, and the chart title comes from Label1.
        Select Case presw
            Case 1
                strYAxisTitle = Label3.Text
                strXAxisTitle = "Date"
            Case 2
                strYAxisTitle = Label3.Text
                strXAxisTitle = "Date"
            Case Else
                strYAxisTitle = "Oops - this should not happen"
                strXAxisTitle = "Oops - this should not happen"
        End Select
        strChartTitle = Label1.Text
        strTemplate = "MonthlyDiversionChart.xlt"

    End Sub
End Class
