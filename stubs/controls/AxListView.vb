' Stands in for AxComctlLib.AxListView, the .NET wrapper of the VB6 common controls' ListView
' ActiveX control, which is not to be had here (and Mono's AxHost cannot host a control). A Windows
' Forms ListView with the VB6 members the program calls: 1-based ListItems, ColumnHeaders,
' SelectedItem, Sorted/SortKey, a VB6 View, and the ClickEvent and ColumnClick events.
Option Strict Off
Option Explicit On

Imports System.ComponentModel

Namespace AxComctlLib

    Public Class AxListView
        Inherits System.Windows.Forms.ListView
        Implements ISupportInitialize

        Private mOcxState As System.Windows.Forms.AxHost.State
        Private mSorted As Boolean
        Private mSortKey As Short

        ''' <summary>Raised when the user clicks a row.</summary>
        Public Event ClickEvent As EventHandler

        ''' <summary>Raised when the user clicks a column heading; the heading's Index counts from 1.</summary>
        Public Shadows Event ColumnClick As ListViewEvents_ColumnClickEventHandler

        Public Sub New()
            ' A VB6 ListView selects one row at a time.
            MultiSelect = False
        End Sub

        ''' <summary>The saved state of the ActiveX control; kept, not read.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState() As System.Windows.Forms.AxHost.State
            Get
                Return mOcxState
            End Get
            Set(ByVal value As System.Windows.Forms.AxHost.State)
                mOcxState = value
            End Set
        End Property

        Public ReadOnly Property ListItems() As ComctlLib.ListItems
            Get
                Return New ComctlLib.ListItems(Me)
            End Get
        End Property

        Public ReadOnly Property ColumnHeaders() As ComctlLib.ColumnHeaders
            Get
                Return New ComctlLib.ColumnHeaders(Me)
            End Get
        End Property

        ''' <summary>The VB6 view; lvwReport shows the columns (Details).</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Shadows Property View() As ComctlLib.ListViewConstants
            Get
                Select Case MyBase.View
                    Case System.Windows.Forms.View.SmallIcon
                        Return ComctlLib.ListViewConstants.lvwSmallIcon
                    Case System.Windows.Forms.View.List
                        Return ComctlLib.ListViewConstants.lvwList
                    Case System.Windows.Forms.View.Details
                        Return ComctlLib.ListViewConstants.lvwReport
                    Case Else
                        Return ComctlLib.ListViewConstants.lvwIcon
                End Select
            End Get
            Set(ByVal value As ComctlLib.ListViewConstants)
                Select Case value
                    Case ComctlLib.ListViewConstants.lvwSmallIcon
                        MyBase.View = System.Windows.Forms.View.SmallIcon
                    Case ComctlLib.ListViewConstants.lvwList
                        MyBase.View = System.Windows.Forms.View.List
                    Case ComctlLib.ListViewConstants.lvwReport
                        MyBase.View = System.Windows.Forms.View.Details
                    Case Else
                        MyBase.View = System.Windows.Forms.View.LargeIcon
                End Select
            End Set
        End Property

        ''' <summary>The selected row, or Nothing; setting it selects that row.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property SelectedItem() As ComctlLib.ListItem
            Get
                If SelectedItems.Count = 0 Then Return Nothing
                Return New ComctlLib.ListItem(SelectedItems(0))
            End Get
            Set(ByVal value As ComctlLib.ListItem)
                If value Is Nothing Then
                    SelectedItems.Clear()
                Else
                    value.Item.Selected = True
                    value.Item.Focused = True
                End If
            End Set
        End Property

        ''' <summary>
        ''' True keeps the rows sorted as text on column SortKey, also rows added later; False
        ''' leaves them in the order they are and adds new rows at the end.
        ''' </summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property Sorted() As Boolean
            Get
                Return mSorted
            End Get
            Set(ByVal value As Boolean)
                mSorted = value
                ApplySort()
            End Set
        End Property

        ''' <summary>The column the rows sort on, counted from 0.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property SortKey() As Short
            Get
                Return mSortKey
            End Get
            Set(ByVal value As Short)
                mSortKey = value
                ApplySort()
            End Set
        End Property

        Private Sub ApplySort()
            If mSorted Then
                ListViewItemSorter = New TextComparer(mSortKey)
                Sorting = System.Windows.Forms.SortOrder.Ascending
                Sort()
            Else
                Sorting = System.Windows.Forms.SortOrder.None
                ListViewItemSorter = Nothing
            End If
        End Sub

        ''' <summary>Compares two rows by the text of one column, ignoring case: "10" sorts before "9".</summary>
        Private Class TextComparer
            Implements System.Collections.IComparer

            Private ReadOnly mColumn As Integer

            Public Sub New(ByVal column As Integer)
                mColumn = column
            End Sub

            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
                Return String.Compare(ColumnText(x), ColumnText(y), StringComparison.OrdinalIgnoreCase)
            End Function

            Private Function ColumnText(ByVal item As Object) As String
                Dim row As System.Windows.Forms.ListViewItem = CType(item, System.Windows.Forms.ListViewItem)
                If mColumn < row.SubItems.Count Then Return row.SubItems(mColumn).Text
                Return ""
            End Function
        End Class

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            RaiseEvent ClickEvent(Me, e)
        End Sub

        Protected Overrides Sub OnColumnClick(ByVal e As System.Windows.Forms.ColumnClickEventArgs)
            MyBase.OnColumnClick(e)
            RaiseEvent ColumnClick(Me, New ListViewEvents_ColumnClickEvent(New ComctlLib.ColumnHeader(Columns(e.Column))))
        End Sub

        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            MyBase.OnVisibleChanged(e)
            ' Mono lays out the column headings only while the list is shown: a list whose
            ' columns were added while hidden gets them laid out again here.
            If Visible AndAlso MyBase.View = System.Windows.Forms.View.Details Then
                HeaderStyle = ColumnHeaderStyle.Nonclickable
                HeaderStyle = ColumnHeaderStyle.Clickable
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

    Public Delegate Sub ListViewEvents_ColumnClickEventHandler(ByVal sender As Object, ByVal e As ListViewEvents_ColumnClickEvent)

    ''' <summary>The arguments of AxListView.ColumnClick: the heading that was clicked.</summary>
    Public Class ListViewEvents_ColumnClickEvent
        Inherits EventArgs

        Public columnHeader As ComctlLib.ColumnHeader

        Public Sub New(ByVal columnHeader As ComctlLib.ColumnHeader)
            Me.columnHeader = columnHeader
        End Sub
    End Class

    ''' <summary>The arguments of a ListView KeyUp: key code and shift state.</summary>
    Public Class ListViewEvents_KeyUpEvent
        Inherits EventArgs

        Public keyCode As Short
        Public shift As Short

        Public Sub New(ByVal keyCode As Short, ByVal shift As Short)
            Me.keyCode = keyCode
            Me.shift = shift
        End Sub
    End Class

End Namespace
