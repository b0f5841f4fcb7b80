' Stand-in for the Windows Common Controls type library (ComctlLib, COMCTL32.OCX): the list items,
' column headers, tab and view constant that the program reaches through AxListView and
' AxTabStrip, done over the Windows Forms ListView and TabControl.
Imports System.Windows.Forms

Namespace ComctlLib

    Public Enum ListViewConstants
        lvwReport = 3
    End Enum

    ''' <summary>
    ''' The items of a list, numbered from 1 as in the original control.
    ''' </summary>
    Public Class ListItems
        Private ReadOnly mOwner As ListView

        Friend Sub New(ByVal owner As ListView)
            mOwner = owner
        End Sub

        Public Function Add() As ListItem
            Dim item As New ListViewItem("")
            mOwner.Items.Add(item)
            Return New ListItem(item)
        End Function

        Public Sub Clear()
            mOwner.Items.Clear()
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Integer) As ListItem
            Get
                Return New ListItem(mOwner.Items(Index - 1))
            End Get
        End Property
    End Class

    ''' <summary>
    ''' One row of a list: Default is the first column's text, SubItems(n) the text of column n + 1.
    ''' </summary>
    Public Class ListItem
        Private ReadOnly mItem As ListViewItem

        Friend Sub New(ByVal item As ListViewItem)
            mItem = item
        End Sub

        Public Property [Default]() As String
            Get
                Return mItem.Text
            End Get
            Set(ByVal value As String)
                mItem.Text = value
            End Set
        End Property

        Public Property SubItems(ByVal Index As Integer) As String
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

        Public Property Tag() As String
            Get
                Return CStr(mItem.Tag)
            End Get
            Set(ByVal value As String)
                mItem.Tag = value
            End Set
        End Property

        Public Sub EnsureVisible()
            mItem.EnsureVisible()
        End Sub
    End Class

    Public Class ColumnHeaders
        Private ReadOnly mOwner As ListView

        Friend Sub New(ByVal owner As ListView)
            mOwner = owner
        End Sub

        ''' <summary>
        ''' Adds a column at the end; Width is in pixels.
        ''' </summary>
        Public Function Add(Optional ByVal Index As Object = Nothing, Optional ByVal Key As Object = Nothing, Optional ByVal Text As Object = Nothing, Optional ByVal Width As Object = Nothing) As ColumnHeader
            mOwner.Columns.Add(CStr(Text), CInt(If(Width, 60)))
            Return New ColumnHeader(mOwner.Columns.Count)
        End Function
    End Class

    ''' <summary>
    ''' A column of a list; Index counts from 1.
    ''' </summary>
    Public Class ColumnHeader
        Private ReadOnly mIndex As Short

        Friend Sub New(ByVal index As Integer)
            mIndex = CShort(index)
        End Sub

        Public ReadOnly Property Index() As Short
            Get
                Return mIndex
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A tab of a tab strip; Index counts from 1.
    ''' </summary>
    Public Class Tab
        Private ReadOnly mIndex As Short

        Friend Sub New(ByVal index As Integer)
            mIndex = CShort(index)
        End Sub

        Public ReadOnly Property Index() As Short
            Get
                Return mIndex
            End Get
        End Property
    End Class

End Namespace
