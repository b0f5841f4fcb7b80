' Stand-in for the ActiveX wrappers of the Windows Common Controls (AxComctlLib, COMCTL32.OCX): the
' ListView and TabStrip controls with the members, events and saved state that the program uses,
' done over the Windows Forms ListView and TabControl.
Imports System.Collections
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Windows.Forms

Namespace AxComctlLib

    ''' <summary>
    ''' A list of rows and columns. ListItems and ColumnHeaders count from 1. Setting Sorted to True
    ''' (or SortKey while it is True) puts the rows in order of the text in column SortKey (0 is the
    ''' first column); rows added later go at the end, so ListItems(n) stays the n-th row added.
    ''' </summary>
    Public Class AxListView
        Inherits System.Windows.Forms.ListView
        Implements ISupportInitialize

        Private ReadOnly mListItems As ComctlLib.ListItems
        Private ReadOnly mColumnHeaders As ComctlLib.ColumnHeaders
        Private mView As ComctlLib.ListViewConstants
        Private mSorted As Boolean
        Private mSortKey As Short

        Public Shadows Event ColumnClick(ByVal sender As Object, ByVal e As ListViewEvents_ColumnClickEvent)

        Public Sub New()
            mListItems = New ComctlLib.ListItems(Me)
            mColumnHeaders = New ComctlLib.ColumnHeaders(Me)
        End Sub

        ''' <summary>
        ''' The saved design settings of the original control; none of them is needed here.
        ''' </summary>
        Public Property OcxState() As AxHost.State

        Public ReadOnly Property ListItems() As ComctlLib.ListItems
            Get
                Return mListItems
            End Get
        End Property

        Public ReadOnly Property ColumnHeaders() As ComctlLib.ColumnHeaders
            Get
                Return mColumnHeaders
            End Get
        End Property

        Public Shadows Property View() As ComctlLib.ListViewConstants
            Get
                Return mView
            End Get
            Set(ByVal value As ComctlLib.ListViewConstants)
                mView = value
                If value = ComctlLib.ListViewConstants.lvwReport Then MyBase.View = System.Windows.Forms.View.Details
            End Set
        End Property

        Public Property Sorted() As Boolean
            Get
                Return mSorted
            End Get
            Set(ByVal value As Boolean)
                mSorted = value
                ApplySort()
            End Set
        End Property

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
                ListViewItemSorter = New ColumnTextComparer(mSortKey)
                Sort()
                ListViewItemSorter = Nothing
            End If
        End Sub

        Protected Overrides Sub OnColumnClick(ByVal e As ColumnClickEventArgs)
            MyBase.OnColumnClick(e)
            RaiseEvent ColumnClick(Me, New ListViewEvents_ColumnClickEvent(New ComctlLib.ColumnHeader(e.Column + 1)))
        End Sub

        ' Under Mono a list whose items were added while it was hidden loses its header; the
        ' Common Controls list keeps it, so a report view refreshes when it comes into view.
        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Visible AndAlso MyBase.View = System.Windows.Forms.View.Details Then
                BeginUpdate()
                EndUpdate()
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' Orders rows by the text of one column, ignoring case; a missing cell counts as empty.
        ''' </summary>
        Private Class ColumnTextComparer
            Implements IComparer

            Private ReadOnly mColumn As Integer

            Public Sub New(ByVal column As Integer)
                mColumn = column
            End Sub

            Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
                Return String.Compare(CellText(x), CellText(y), True, CultureInfo.CurrentCulture)
            End Function

            Private Function CellText(ByVal item As Object) As String
                Dim row As ListViewItem = CType(item, ListViewItem)
                If mColumn < row.SubItems.Count Then Return row.SubItems(mColumn).Text
                Return ""
            End Function
        End Class
    End Class

    Public Class ListViewEvents_ColumnClickEvent
        Inherits EventArgs

        Public columnHeader As ComctlLib.ColumnHeader

        Public Sub New(ByVal columnHeader As ComctlLib.ColumnHeader)
            Me.columnHeader = columnHeader
        End Sub
    End Class

    Public Class ListViewEvents_KeyUpEvent
        Inherits EventArgs

        Public keyCode As Short
        Public shift As Short

        Public Sub New(ByVal keyCode As Short, ByVal shift As Short)
            Me.keyCode = keyCode
            Me.shift = shift
        End Sub
    End Class

    ''' <summary>
    ''' A row of tabs. SelectedItem.Index counts from 1; ClickEvent is raised when the user picks a
    ''' tab. The tabs come from the captions held in OcxState (a TabStripState).
    ''' </summary>
    Public Class AxTabStrip
        Inherits TabControl
        Implements ISupportInitialize

        Private mOcxState As AxHost.State
        Private mQuiet As Boolean

        Public Event ClickEvent As EventHandler

        Public Property OcxState() As AxHost.State
            Get
                Return mOcxState
            End Get
            Set(ByVal value As AxHost.State)
                Dim wasQuiet As Boolean = mQuiet
                mOcxState = value
                mQuiet = True
                TabPages.Clear()
                If TypeOf value Is TabStripState Then
                    For Each caption As String In CType(value, TabStripState).Captions
                        TabPages.Add(caption)
                    Next
                End If
                mQuiet = wasQuiet
            End Set
        End Property

        Public ReadOnly Property SelectedItem() As ComctlLib.Tab
            Get
                If SelectedIndex < 0 Then Return Nothing
                Return New ComctlLib.Tab(SelectedIndex + 1)
            End Get
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not mQuiet Then RaiseEvent ClickEvent(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mQuiet = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mQuiet = False
        End Sub
    End Class

    ''' <summary>
    ''' The saved state of a tab strip: its tab captions. A form's .resx names it by the type
    ''' "AxComctlLib.TabStripState, ComctlLib" with the captions joined by "|" as the value.
    ''' </summary>
    <Serializable(), TypeConverter(GetType(TabStripStateConverter))>
    Public Class TabStripState
        Inherits AxHost.State
        Implements ISerializable

        Private ReadOnly mCaptions() As String

        Public Sub New(ByVal captions() As String)
            MyBase.New(New MemoryStream(), 1, False, Nothing)
            mCaptions = captions
        End Sub

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            Me.New(info.GetString("Captions").Split("|"c))
        End Sub

        Public ReadOnly Property Captions() As String()
            Get
                Return mCaptions
            End Get
        End Property

        Private Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext) Implements ISerializable.GetObjectData
            info.AddValue("Captions", String.Join("|", mCaptions))
        End Sub
    End Class

    ''' <summary>
    ''' Makes a TabStripState from its captions joined by "|".
    ''' </summary>
    Public Class TabStripStateConverter
        Inherits TypeConverter

        Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
            Return sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType)
        End Function

        Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
            If TypeOf value Is String Then Return New TabStripState(CStr(value).Split("|"c))
            Return MyBase.ConvertFrom(context, culture, value)
        End Function
    End Class

End Namespace
