' Stand-in for the El Tabelle spreadsheet grid (outside library, not available here): the small
' types around Sheet (positions, ranges, sort keys, enums, event arguments, cells, rows and row
' headers).
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>How the cells of a sheet take input. Insert: typing on a cell starts editing after the
''' current text. OverType: typing replaces the contents. ReadOnly: no editing.</summary>
Public Enum EditType
    Insert = 0
    OverType = 1
    [ReadOnly] = 2
End Enum

''' <summary>Horizontal text alignment in a cell. The values match the Windows Forms alignment.</summary>
Public Enum AlignHorizontal
    Left = 0
    Right = 1
    Center = 2
End Enum

Public Enum SortOrder
    Ascending = 0
    Descending = 1
End Enum

''' <summary>A cell address: column, row. Row is -1 when there is no active cell.</summary>
Public Class Position
    Friend ReadOnly Column As Integer
    Private ReadOnly mRow As Integer

    Public Sub New(ByVal col As Integer, ByVal row As Integer)
        Column = col
        mRow = row
    End Sub

    Public ReadOnly Property Row As Integer
        Get
            Return mRow
        End Get
    End Property
End Class

''' <summary>A block of cells from (col1, row1) to (col2, row2), both corners included.</summary>
Public Class Range
    Friend ReadOnly Col1, Row1, Col2, Row2 As Integer

    Public Sub New(ByVal col1 As Integer, ByVal row1 As Integer, ByVal col2 As Integer, ByVal row2 As Integer)
        Me.Col1 = col1 : Me.Row1 = row1 : Me.Col2 = col2 : Me.Row2 = row2
    End Sub

    Friend Function Contains(ByVal col As Integer, ByVal row As Integer) As Boolean
        Return col >= Col1 AndAlso col <= Col2 AndAlso row >= Row1 AndAlso row <= Row2
    End Function

    Friend Function Intersects(ByVal other As Range) As Boolean
        Return other.Col1 <= Col2 AndAlso other.Col2 >= Col1 AndAlso other.Row1 <= Row2 AndAlso other.Row2 >= Row1
    End Function
End Class

''' <summary>One sort key: the column, whether text compares case-sensitively, and the order.</summary>
Public Class SortItem
    Friend ReadOnly Index As Integer
    Friend ReadOnly CaseSensitive As Boolean
    Friend ReadOnly Order As SortOrder

    Public Sub New(ByVal index As Integer, ByVal caseSensitive As Boolean, ByVal order As SortOrder)
        Me.Index = index
        Me.CaseSensitive = caseSensitive
        Me.Order = order
    End Sub
End Class

''' <summary>Raised before a cell goes into editing, with the active cell on it. Cancel stops it.</summary>
Public Class EnterEditEventArgs
    Inherits EventArgs
    Public Property Cancel As Boolean
End Class

''' <summary>Raised after an edit wrote a new value, with the active cell still on that cell.</summary>
Public Class ValueChangedEventArgs
    Inherits EventArgs
End Class

''' <summary>One cell. Text shows Value; on a combo cell an Integer Value is the item index and Text
''' is that item's text.</summary>
Public Class Cell
    Private ReadOnly mOwner As Sheet
    Private mValue As Object
    Private mBackColor As Color = Color.Empty
    Private mDisabledBackColor As Color = Color.Empty
    Private mAlign As AlignHorizontal
    Friend Editor As Editors.ComboBoxEditor

    Friend Sub New(ByVal owner As Sheet, ByVal align As AlignHorizontal)
        mOwner = owner
        mAlign = align
    End Sub

    Public Property Value As Object
        Get
            Return mValue
        End Get
        Set(ByVal value As Object)
            mValue = value
            mOwner.CellsChanged()
        End Set
    End Property

    Public Property Text As String
        Get
            If mValue Is Nothing OrElse TypeOf mValue Is DBNull Then Return ""
            If Editor IsNot Nothing Then
                Dim index As Integer = Editor.IndexOf(mValue)
                If index >= 0 Then Return Convert.ToString(Editor.Items(index))
            End If
            Return Convert.ToString(mValue)
        End Get
        Set(ByVal value As String)
            Me.Value = value
        End Set
    End Property

    ''' <summary>Colour of the cell; Color.Empty gives the sheet's window colour back.</summary>
    Public Property BackColor As Color
        Get
            Return If(mBackColor.IsEmpty, SystemColors.Window, mBackColor)
        End Get
        Set(ByVal value As Color)
            mBackColor = value
            mOwner.CellsChanged()
        End Set
    End Property

    ''' <summary>Colour while the sheet is disabled; Color.Empty uses the sheet's DisabledBackColor.</summary>
    Public Property DisabledBackColor As Color
        Get
            Return If(mDisabledBackColor.IsEmpty, mOwner.DisabledBackColor, mDisabledBackColor)
        End Get
        Set(ByVal value As Color)
            mDisabledBackColor = value
            mOwner.CellsChanged()
        End Set
    End Property

    Public Property ImeMode As ImeMode = ImeMode.NoControl

    Public Property AlignHorizontal As AlignHorizontal
        Get
            Return mAlign
        End Get
        Set(ByVal value As AlignHorizontal)
            mAlign = value
            mOwner.CellsChanged()
        End Set
    End Property
End Class

''' <summary>A row's height in pixels.</summary>
Public Class Row
    Private ReadOnly mOwner As Sheet
    Private mHeight As Integer

    Friend Sub New(ByVal owner As Sheet, ByVal height As Integer)
        mOwner = owner
        mHeight = height
    End Sub

    Public Property Height As Integer
        Get
            Return mHeight
        End Get
        Set(ByVal value As Integer)
            mHeight = Math.Max(1, value)
            If mOwner IsNot Nothing Then mOwner.LayoutChanged()
        End Set
    End Property
End Class

''' <summary>The rows of a sheet. An index past the last row gives a free row of the default
''' height, which belongs to no row of the sheet.</summary>
Public Class RowCollection
    Private ReadOnly mOwner As Sheet
    Friend ReadOnly List As New List(Of Row)
    Friend DefaultHeight As Integer = 20

    Friend Sub New(ByVal owner As Sheet)
        mOwner = owner
    End Sub

    Default Public ReadOnly Property Item(ByVal index As Integer) As Row
        Get
            If index < 0 Then Throw New ArgumentOutOfRangeException(NameOf(index))
            If index >= List.Count Then Return New Row(Nothing, DefaultHeight)
            Return List(index)
        End Get
    End Property

    ''' <summary>Sets every row's height, and the height of rows added later.</summary>
    Public Sub SetAllRowsHeight(ByVal height As Integer)
        DefaultHeight = Math.Max(1, height)
        For Each r As Row In List
            r.Height = DefaultHeight
        Next
        mOwner.LayoutChanged()
    End Sub
End Class

''' <summary>The header cell at the left of a row. With no Value it shows the row number.</summary>
Public Class RowHeader
    Private ReadOnly mOwner As Sheet
    Private mValue As Object

    Friend Sub New(ByVal owner As Sheet)
        mOwner = owner
    End Sub

    Public Property Value As Object
        Get
            Return mValue
        End Get
        Set(ByVal value As Object)
            mValue = value
            mOwner.CellsChanged()
        End Set
    End Property
End Class

Public Class RowHeaderCollection
    Private ReadOnly mOwner As Sheet
    Private mFont As Font
    Friend ReadOnly List As New List(Of RowHeader)
    Friend ReadOnly Merges As New List(Of Range)

    Friend Sub New(ByVal owner As Sheet)
        mOwner = owner
    End Sub

    Default Public ReadOnly Property Item(ByVal row As Integer) As RowHeader
        Get
            Return List(row)
        End Get
    End Property

    Public Property Font As Font
        Get
            Return If(mFont, mOwner.Font)
        End Get
        Set(ByVal value As Font)
            mFont = value
            mOwner.CellsChanged()
        End Set
    End Property

    ''' <summary>Joins the row headers of rows range.Row1 to range.Row2 into one block showing the
    ''' first row's header. A merge replaces the merges it overlaps.</summary>
    Public Sub Merge(ByVal range As Range)
        Dim rows As New Range(0, range.Row1, 0, range.Row2)
        Merges.RemoveAll(Function(m) m.Intersects(rows))
        If rows.Row2 > rows.Row1 Then Merges.Add(rows)
        mOwner.CellsChanged()
    End Sub
End Class
