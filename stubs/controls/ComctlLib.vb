' Stands in for the type library of the VB6 common controls (ComctlLib: ListView items and
' column headers, TabStrip tabs, ListView constants), which is not to be had here. Only the types
' and members the program uses, as thin wrappers over the Windows Forms ListView and TabControl
' that AxComctlLib.AxListView and AxTabStrip are built on.
Option Strict Off
Option Explicit On

Namespace ComctlLib

    ''' <summary>The views of a ListView.</summary>
    Public Enum ListViewConstants
        lvwIcon = 0
        lvwSmallIcon = 1
        lvwList = 2
        lvwReport = 3
    End Enum

    ''' <summary>One row of a ListView.</summary>
    Public Class ListItem

        Private ReadOnly mItem As System.Windows.Forms.ListViewItem

        Friend Sub New(ByVal item As System.Windows.Forms.ListViewItem)
            mItem = item
        End Sub

        ''' <summary>The Windows Forms item this row is.</summary>
        Friend ReadOnly Property Item() As System.Windows.Forms.ListViewItem
            Get
                Return mItem
            End Get
        End Property

        ''' <summary>The text of the first column (the default member of a VB6 ListItem).</summary>
        Public Property [Default]() As String
            Get
                Return mItem.Text
            End Get
            Set(ByVal value As String)
                mItem.Text = value
            End Set
        End Property

        Public Property Text() As String
            Get
                Return mItem.Text
            End Get
            Set(ByVal value As String)
                mItem.Text = value
            End Set
        End Property

        Public Property Tag() As Object
            Get
                Return mItem.Tag
            End Get
            Set(ByVal value As Object)
                mItem.Tag = value
            End Set
        End Property

        ''' <summary>
        ''' The text of column Index + 1 (SubItems(1) is the second column). Setting a column past
        ''' the last one adds the columns between.
        ''' </summary>
        Public Property SubItems(ByVal Index As Short) As String
            Get
                If Index < mItem.SubItems.Count Then Return mItem.SubItems(Index).Text
                Return ""
            End Get
            Set(ByVal value As String)
                Do While mItem.SubItems.Count <= Index
                    mItem.SubItems.Add("")
                Loop
                mItem.SubItems(Index).Text = value
            End Set
        End Property

        ''' <summary>Scrolls the list so that this row shows.</summary>
        Public Sub EnsureVisible()
            mItem.EnsureVisible()
        End Sub

    End Class

    ''' <summary>The rows of a ListView, numbered from 1 in the order they are shown.</summary>
    Public Class ListItems

        Private ReadOnly mOwner As System.Windows.Forms.ListView

        Friend Sub New(ByVal owner As System.Windows.Forms.ListView)
            mOwner = owner
        End Sub

        ''' <summary>Adds an empty row and returns it.</summary>
        Public Function Add() As ListItem
            Return New ListItem(mOwner.Items.Add(""))
        End Function

        Public Sub Clear()
            mOwner.Items.Clear()
        End Sub

        ''' <summary>Row Index, counted from 1.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Integer) As ListItem
            Get
                Return New ListItem(mOwner.Items(Index - 1))
            End Get
        End Property

    End Class

    ''' <summary>One column of a ListView in report view.</summary>
    Public Class ColumnHeader

        Private ReadOnly mColumn As System.Windows.Forms.ColumnHeader

        Friend Sub New(ByVal column As System.Windows.Forms.ColumnHeader)
            mColumn = column
        End Sub

        ''' <summary>The column's place, counted from 1.</summary>
        Public ReadOnly Property Index() As Short
            Get
                Return CShort(mColumn.Index + 1)
            End Get
        End Property

    End Class

    ''' <summary>The columns of a ListView in report view.</summary>
    Public Class ColumnHeaders

        Private ReadOnly mOwner As System.Windows.Forms.ListView

        Friend Sub New(ByVal owner As System.Windows.Forms.ListView)
            mOwner = owner
        End Sub

        ''' <summary>Adds a column with the heading Text, Width pixels wide, after the last one.</summary>
        Public Function Add(Optional ByVal Index As Object = Nothing, Optional ByVal Key As Object = Nothing, Optional ByVal Text As Object = Nothing, Optional ByVal Width As Object = Nothing) As ColumnHeader
            Dim column As New System.Windows.Forms.ColumnHeader
            If Text IsNot Nothing Then column.Text = CStr(Text)
            If Width IsNot Nothing Then column.Width = CInt(Width)
            mOwner.Columns.Add(column)
            Return New ColumnHeader(column)
        End Function

    End Class

    ''' <summary>One tab of a TabStrip.</summary>
    Public Class Tab

        Private ReadOnly mIndex As Short

        Friend Sub New(ByVal index As Short)
            mIndex = index
        End Sub

        ''' <summary>The tab's place, counted from 1.</summary>
        Public ReadOnly Property Index() As Short
            Get
                Return mIndex
            End Get
        End Property

    End Class

End Namespace
