' Stand-in for the El Tabelle spreadsheet grid control (outside library, not available here): a
' working grid with column headers, row headers, cells with values and colours, vertical merges,
' row heights, sorting, an active cell moved by mouse and keys, and in-place editing (a text box,
' or a combo box for cells given a ComboBoxEditor).
Imports System.ComponentModel
Imports System.Drawing
Imports System.Globalization
Imports System.Windows.Forms

''' <summary>
''' Keeps the cells as one array per row in mCells, indexed row first, with row heights and row
''' headers in parallel lists that MaxRows grows and shrinks together, cutting back merges that run
''' past the new end. Assigning Data rebuilds the columns and then sets MaxRows. The active cell
''' snaps to the top-left cell of a merge, and painting and hit tests place cells from mTopRow and
''' mLeftX. While Redraw is False, or between BeginInit and EndInit, repaints wait and scrolling to
''' the active cell is held in mScrollPending. BeginEdit raises EnterEdit, while EndEdit commits and
''' raises ValueChanged.
''' </summary>
Public Class Sheet
    Inherits Control
    Implements ISupportInitialize

    Private Class ColumnInfo
        Public Caption As String = ""
        Public Width As Integer = 80
        Public Hidden As Boolean
        Public Align As AlignHorizontal
    End Class

    ' The editors claim the keys that end an edit, so that a form's Accept/Cancel buttons do not.
    Private Class EditBox
        Inherits System.Windows.Forms.TextBox
        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Enter, Keys.Escape, Keys.Up, Keys.Down : Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function
    End Class

    Private Class EditCombo
        Inherits ComboBox
        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Enter, Keys.Escape : Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function
    End Class

    Private mColumns As New List(Of ColumnInfo)
    Private mCells As New List(Of Cell())
    Private ReadOnly mRows As RowCollection
    Private ReadOnly mRowHeaders As RowHeaderCollection
    Private ReadOnly mMerges As New List(Of Range)
    Private mData As SheetData
    Private mHeaderHeight As Integer = 22
    Private mRowHeaderWidth As Integer = 40
    Private mRedraw As Boolean = True
    Private mInitializing As Boolean
    Private mActiveCol As Integer = -1
    Private mActiveRow As Integer = -1
    Private mTopRow As Integer
    Private mLeftX As Integer
    Private mTarget As Range
    Private mDisabledBackColor As Color = SystemColors.Control
    Private mEditType As EditType = EditType.Insert
    Private mUpdatingBars As Boolean
    Private mScrollPending As Boolean
    Private WithEvents mVScroll As New VScrollBar()
    Private WithEvents mHScroll As New HScrollBar()
    Private WithEvents mTextEditor As New EditBox()
    Private WithEvents mComboEditor As New EditCombo()
    Private mEditor As Control
    Private mEditCol, mEditRow As Integer
    Private mEnding As Boolean

    Public Event EnterEdit As EventHandler(Of EnterEditEventArgs)
    Public Event ValueChanged As EventHandler(Of ValueChangedEventArgs)

    Public Sub New()
        mRows = New RowCollection(Me)
        mRowHeaders = New RowHeaderCollection(Me)
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                 ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
        TabStop = True
        mVScroll.Visible = False
        mHScroll.Visible = False
        mTextEditor.Visible = False
        mTextEditor.Multiline = True
        mTextEditor.BorderStyle = BorderStyle.None
        mComboEditor.Visible = False
        Controls.AddRange(New Control() {mVScroll, mHScroll, mTextEditor, mComboEditor})
    End Sub

    '---- layout and contents

    ''' <summary>The layout: columns, captions, widths, hidden columns and the rows at start.
    ''' Assigning it clears the sheet.</summary>
    Public Property Data As SheetData
        Get
            Return mData
        End Get
        Set(ByVal value As SheetData)
            mData = value
            If value Is Nothing Then Return
            EndEdit(False)
            mCells.Clear() : mRows.List.Clear() : mRowHeaders.List.Clear()
            mMerges.Clear() : mRowHeaders.Merges.Clear()
            mColumns = New List(Of ColumnInfo)
            For i As Integer = 0 To value.ColumnCount - 1
                mColumns.Add(New ColumnInfo With {.Caption = value.Captions(i), .Width = Math.Max(0, value.Widths(i)),
                                                  .Hidden = value.Hidden.Contains(i), .Align = value.Aligns(i)})
            Next
            mRows.DefaultHeight = If(value.RowHeight > 0, value.RowHeight, Font.Height + 8)
            Dim lines As Integer = 1
            For Each caption As String In value.Captions
                lines = Math.Max(lines, caption.Split(ControlChars.Lf).Length)
            Next
            mHeaderHeight = lines * Font.Height + 8
            mRowHeaderWidth = If(value.RowHeaderWidth >= 0, value.RowHeaderWidth, 40)
            mActiveCol = -1 : mActiveRow = -1 : mTopRow = 0 : mLeftX = 0
            MaxRows = value.RowCount
        End Set
    End Property

    Public ReadOnly Property MaxColumns As Integer
        Get
            Return mColumns.Count
        End Get
    End Property

    ''' <summary>The row count. Growing adds empty rows, shrinking drops the last rows.</summary>
    Public Property MaxRows As Integer
        Get
            Return mCells.Count
        End Get
        Set(ByVal value As Integer)
            If value < 0 Then Throw New ArgumentOutOfRangeException(NameOf(value))
            EndEdit(False)
            While mCells.Count > value
                mCells.RemoveAt(mCells.Count - 1)
                mRows.List.RemoveAt(mRows.List.Count - 1)
                mRowHeaders.List.RemoveAt(mRowHeaders.List.Count - 1)
            End While
            While mCells.Count < value
                Dim cells(mColumns.Count - 1) As Cell
                For c As Integer = 0 To cells.Length - 1
                    cells(c) = New Cell(Me, mColumns(c).Align)
                Next
                mCells.Add(cells)
                mRows.List.Add(New Row(Me, mRows.DefaultHeight))
                mRowHeaders.List.Add(New RowHeader(Me))
            End While
            TrimMerges(mMerges, value)
            TrimMerges(mRowHeaders.Merges, value)
            If value = 0 Then
                mActiveCol = -1 : mActiveRow = -1
            ElseIf mActiveRow >= value Then
                mActiveRow = value - 1
            End If
            LayoutChanged()
        End Set
    End Property

    Private Shared Sub TrimMerges(ByVal merges As List(Of Range), ByVal rows As Integer)
        For i As Integer = merges.Count - 1 To 0 Step -1
            Dim m As Range = merges(i)
            If m.Row2 >= rows Then
                merges.RemoveAt(i)
                If m.Row1 < rows - 1 Then merges.Insert(i, New Range(m.Col1, m.Row1, m.Col2, rows - 1))
            End If
        Next
    End Sub

    ''' <summary>The cell at (col, row).</summary>
    Default Public ReadOnly Property Item(ByVal col As Integer, ByVal row As Integer) As Cell
        Get
            If row < 0 OrElse row >= mCells.Count Then Throw New ArgumentOutOfRangeException(NameOf(row))
            If col < 0 OrElse col >= mColumns.Count Then Throw New ArgumentOutOfRangeException(NameOf(col))
            Return mCells(row)(col)
        End Get
    End Property

    Public ReadOnly Property Rows As RowCollection
        Get
            Return mRows
        End Get
    End Property

    Public ReadOnly Property RowHeaders As RowHeaderCollection
        Get
            Return mRowHeaders
        End Get
    End Property

    ''' <summary>Joins the cells of range into one block that shows the top-left cell. A merge
    ''' replaces the merges it overlaps.</summary>
    Public Sub Merge(ByVal range As Range)
        mMerges.RemoveAll(Function(m) m.Intersects(range))
        If range.Row2 > range.Row1 OrElse range.Col2 > range.Col1 Then mMerges.Add(range)
        If mActiveRow >= 0 Then SnapActive()
        CellsChanged()
    End Sub

    Private Function MergeAt(ByVal merges As List(Of Range), ByVal col As Integer, ByVal row As Integer) As Range
        For Each m As Range In merges
            If m.Contains(col, row) Then Return m
        Next
        Return Nothing
    End Function

    ''' <summary>The cells that CellBackColor, CellEditor and CellAlignHorizontal apply to.</summary>
    Public Property CellRange As Range
        Get
            Return mTarget
        End Get
        Set(ByVal value As Range)
            mTarget = value
        End Set
    End Property

    ''' <summary>One cell for CellBackColor, CellEditor and CellAlignHorizontal to apply to.</summary>
    Public Property CellPosition As Position
        Get
            Return If(mTarget Is Nothing, Nothing, New Position(mTarget.Col1, mTarget.Row1))
        End Get
        Set(ByVal value As Position)
            mTarget = If(value Is Nothing, Nothing, New Range(value.Column, value.Row, value.Column, value.Row))
        End Set
    End Property

    Private Function TargetCells() As List(Of Cell)
        Dim list As New List(Of Cell)
        If mTarget Is Nothing Then Return list
        For r As Integer = Math.Max(0, mTarget.Row1) To Math.Min(mTarget.Row2, mCells.Count - 1)
            For c As Integer = Math.Max(0, mTarget.Col1) To Math.Min(mTarget.Col2, mColumns.Count - 1)
                list.Add(mCells(r)(c))
            Next
        Next
        Return list
    End Function

    Public Property CellBackColor As Color
        Get
            Dim cells As List(Of Cell) = TargetCells()
            Return If(cells.Count = 0, Color.Empty, cells(0).BackColor)
        End Get
        Set(ByVal value As Color)
            For Each cell As Cell In TargetCells()
                cell.BackColor = value
            Next
        End Set
    End Property

    Public Property CellEditor As Editors.ComboBoxEditor
        Get
            Dim cells As List(Of Cell) = TargetCells()
            Return If(cells.Count = 0, Nothing, cells(0).Editor)
        End Get
        Set(ByVal value As Editors.ComboBoxEditor)
            For Each cell As Cell In TargetCells()
                cell.Editor = value
            Next
            CellsChanged()
        End Set
    End Property

    Public Property CellAlignHorizontal As AlignHorizontal
        Get
            Dim cells As List(Of Cell) = TargetCells()
            Return If(cells.Count = 0, AlignHorizontal.Left, cells(0).AlignHorizontal)
        End Get
        Set(ByVal value As AlignHorizontal)
            For Each cell As Cell In TargetCells()
                cell.AlignHorizontal = value
            Next
        End Set
    End Property

    ''' <summary>Back colour of the cells while the sheet is disabled. Setting it also clears the
    ''' cells' own disabled colours, so it then holds for every cell.</summary>
    Public Property DisabledBackColor As Color
        Get
            Return mDisabledBackColor
        End Get
        Set(ByVal value As Color)
            mDisabledBackColor = value
            For Each cells As Cell() In mCells
                For Each cell As Cell In cells
                    cell.DisabledBackColor = Color.Empty
                Next
            Next
            CellsChanged()
        End Set
    End Property

    Public Property EditType As EditType
        Get
            Return mEditType
        End Get
        Set(ByVal value As EditType)
            mEditType = value
            If value = EditType.ReadOnly Then EndEdit(True)
        End Set
    End Property

    ''' <summary>False holds painting until it is True again.</summary>
    Public Property Redraw As Boolean
        Get
            Return mRedraw
        End Get
        Set(ByVal value As Boolean)
            mRedraw = value
            If value Then
                LayoutChanged()
                If mScrollPending Then EnsureVisible() : Invalidate()
            End If
        End Set
    End Property

    ''' <summary>The active cell; Row is -1 when there is none. Setting it selects that cell.</summary>
    Public Property ActivePosition As Position
        Get
            Return New Position(mActiveCol, mActiveRow)
        End Get
        Set(ByVal value As Position)
            EndEdit(True)
            If value Is Nothing OrElse value.Row < 0 OrElse value.Row >= mCells.Count OrElse
               value.Column < 0 OrElse value.Column >= mColumns.Count Then
                mActiveCol = -1 : mActiveRow = -1
            Else
                mActiveCol = value.Column : mActiveRow = value.Row
                SnapActive()
                EnsureVisible()
            End If
            CellsChanged()
        End Set
    End Property

    ''' <summary>Sorts the rows' cells by the keys, blank cells last. Numbers compare as numbers.
    ''' Row heights, row headers and merges stay where they are.</summary>
    Public Sub Sort(ByVal items As SortItem())
        EndEdit(True)
        Dim order As New List(Of Integer)
        For i As Integer = 0 To mCells.Count - 1
            order.Add(i)
        Next
        Dim old As New List(Of Cell())(mCells)
        order.Sort(Function(a, b)
                       For Each key As SortItem In items
                           Dim result As Integer = CompareCells(old(a)(key.Index).Text, old(b)(key.Index).Text, key)
                           If result <> 0 Then Return result
                       Next
                       Return a.CompareTo(b)
                   End Function)
        mCells.Clear()
        For Each i As Integer In order
            mCells.Add(old(i))
        Next
        CellsChanged()
    End Sub

    Private Shared Function CompareCells(ByVal a As String, ByVal b As String, ByVal key As SortItem) As Integer
        If a = "" OrElse b = "" Then Return If(a = b, 0, If(a = "", 1, -1))
        Dim x, y As Double
        Dim result As Integer
        If Double.TryParse(a, NumberStyles.Float, CultureInfo.InvariantCulture, x) AndAlso
           Double.TryParse(b, NumberStyles.Float, CultureInfo.InvariantCulture, y) Then
            result = x.CompareTo(y)
        Else
            result = String.Compare(a, b, Not key.CaseSensitive, CultureInfo.CurrentCulture)
        End If
        Return If(key.Order = SortOrder.Descending, -result, result)
    End Function

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        mInitializing = True
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
        mInitializing = False
        LayoutChanged()
        If mScrollPending Then EnsureVisible()
    End Sub

    Friend Sub CellsChanged()
        If mRedraw AndAlso Not mInitializing Then Invalidate()
    End Sub

    Friend Sub LayoutChanged()
        If mRedraw AndAlso Not mInitializing Then
            UpdateScrollBars()
            Invalidate()
        End If
    End Sub

    '---- geometry

    Private Function ColumnWidth(ByVal col As Integer) As Integer
        Return If(mColumns(col).Hidden, 0, mColumns(col).Width)
    End Function

    Private Function ColumnLeft(ByVal col As Integer) As Integer
        Dim x As Integer = mRowHeaderWidth - mLeftX
        For c As Integer = 0 To col - 1
            x += ColumnWidth(c)
        Next
        Return x
    End Function

    Private Function RowTop(ByVal row As Integer) As Integer
        Dim y As Integer = mHeaderHeight
        For r As Integer = mTopRow To row - 1
            y += mRows.List(r).Height
        Next
        For r As Integer = row To mTopRow - 1
            y -= mRows.List(r).Height
        Next
        Return y
    End Function

    Private Function SpanHeight(ByVal row1 As Integer, ByVal row2 As Integer) As Integer
        Dim h As Integer = 0
        For r As Integer = Math.Max(0, row1) To Math.Min(row2, mCells.Count - 1)
            h += mRows.List(r).Height
        Next
        Return h
    End Function

    Private Function DataArea() As Rectangle
        Dim w As Integer = ClientSize.Width - mRowHeaderWidth - If(mVScroll.Visible, mVScroll.Width, 0)
        Dim h As Integer = ClientSize.Height - mHeaderHeight - If(mHScroll.Visible, mHScroll.Height, 0)
        Return New Rectangle(mRowHeaderWidth, mHeaderHeight, Math.Max(0, w), Math.Max(0, h))
    End Function

    ''' <summary>The bounds of a cell, or of the merged block it belongs to.</summary>
    Private Function CellBounds(ByVal col As Integer, ByVal row As Integer) As Rectangle
        Dim m As Range = MergeAt(mMerges, col, row)
        If m Is Nothing Then m = New Range(col, row, col, row)
        Dim w As Integer = 0
        For c As Integer = m.Col1 To Math.Min(m.Col2, mColumns.Count - 1)
            w += ColumnWidth(c)
        Next
        Return New Rectangle(ColumnLeft(m.Col1), RowTop(m.Row1), w, SpanHeight(m.Row1, m.Row2))
    End Function

    Private Function LastTopRow(ByVal height As Integer) As Integer
        Dim t As Integer = mCells.Count
        Dim used As Integer = 0
        While t > 0 AndAlso used + mRows.List(t - 1).Height <= height
            used += mRows.List(t - 1).Height
            t -= 1
        End While
        Return Math.Min(t, Math.Max(0, mCells.Count - 1))
    End Function

    Private Sub UpdateScrollBars()
        If mUpdatingBars Then Return
        mUpdatingBars = True
        Try
            Dim totalWidth As Integer = 0
            For c As Integer = 0 To mColumns.Count - 1
                totalWidth += ColumnWidth(c)
            Next
            Dim vw As Integer = SystemInformation.VerticalScrollBarWidth
            Dim hh As Integer = SystemInformation.HorizontalScrollBarHeight
            Dim availW As Integer = ClientSize.Width - mRowHeaderWidth
            Dim availH As Integer = ClientSize.Height - mHeaderHeight
            Dim needV, needH As Boolean
            For pass As Integer = 1 To 2
                needH = totalWidth > availW - If(needV, vw, 0)
                needV = LastTopRow(availH - If(needH, hh, 0)) > 0
            Next
            Dim dataW As Integer = Math.Max(1, availW - If(needV, vw, 0))
            Dim dataH As Integer = Math.Max(1, availH - If(needH, hh, 0))
            Dim lastTop As Integer = If(needV, LastTopRow(dataH), 0)
            mTopRow = Math.Max(0, Math.Min(mTopRow, lastTop))
            mLeftX = If(needH, Math.Max(0, Math.Min(mLeftX, totalWidth - dataW)), 0)
            With mVScroll
                .Visible = needV
                If needV Then
                    .SetBounds(ClientSize.Width - vw, mHeaderHeight, vw, dataH)
                    .Value = 0
                    .Minimum = 0
                    .LargeChange = Math.Max(1, mCells.Count - lastTop)
                    .Maximum = lastTop + .LargeChange - 1
                    .SmallChange = 1
                    .Value = mTopRow
                End If
            End With
            With mHScroll
                .Visible = needH
                If needH Then
                    .SetBounds(mRowHeaderWidth, ClientSize.Height - hh, dataW, hh)
                    .Value = 0
                    .Minimum = 0
                    .LargeChange = dataW
                    .Maximum = totalWidth - 1
                    .SmallChange = 20
                    .Value = mLeftX
                End If
            End With
        Finally
            mUpdatingBars = False
        End Try
    End Sub

    Private Sub mVScroll_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mVScroll.ValueChanged
        If mUpdatingBars Then Return
        EndEdit(True)
        mTopRow = mVScroll.Value
        Invalidate()
    End Sub

    Private Sub mHScroll_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mHScroll.ValueChanged
        If mUpdatingBars Then Return
        EndEdit(True)
        mLeftX = mHScroll.Value
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
        MyBase.OnMouseWheel(e)
        If Not mVScroll.Visible Then Return
        EndEdit(True)
        mTopRow = Math.Max(0, mTopRow - Math.Sign(e.Delta) * 3)
        LayoutChanged()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        EndEdit(True)
        LayoutChanged()
    End Sub

    Private Sub EnsureVisible()
        mScrollPending = Not mRedraw OrElse mInitializing
        If mActiveRow < 0 OrElse mScrollPending Then Return
        UpdateScrollBars()
        Dim area As Rectangle = DataArea()
        If mActiveRow < mTopRow Then
            mTopRow = mActiveRow
        Else
            Dim m As Range = MergeAt(mMerges, mActiveCol, mActiveRow)
            Dim bottomRow As Integer = If(m Is Nothing, mActiveRow, Math.Min(m.Row2, mCells.Count - 1))
            While mTopRow < mActiveRow AndAlso RowTop(bottomRow + 1) > area.Bottom
                mTopRow += 1
            End While
        End If
        Dim x As Integer = ColumnLeft(mActiveCol) + mLeftX - mRowHeaderWidth
        If x < mLeftX Then
            mLeftX = x
        ElseIf x + ColumnWidth(mActiveCol) > mLeftX + area.Width Then
            mLeftX = Math.Min(x, x + ColumnWidth(mActiveCol) - area.Width)
        End If
        UpdateScrollBars()
    End Sub

    '---- painting

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        Dim area As Rectangle = DataArea()
        Dim lastRow As Integer = mTopRow - 1
        Using grid As New Pen(SystemColors.ControlDark), headerBack As New SolidBrush(SystemColors.Control)
            ' cells
            g.SetClip(area)
            For r As Integer = mTopRow To mCells.Count - 1
                Dim y As Integer = RowTop(r)
                If y > area.Bottom Then Exit For
                lastRow = r
                For c As Integer = 0 To mColumns.Count - 1
                    If mColumns(c).Hidden Then Continue For
                    Dim m As Range = MergeAt(mMerges, c, r)
                    If m IsNot Nothing AndAlso (r <> Math.Max(m.Row1, mTopRow) OrElse c <> FirstShownColumn(m)) Then Continue For
                    Dim rc As Rectangle = CellBounds(c, r)
                    If rc.Right < area.Left OrElse rc.Left > area.Right Then Continue For
                    Dim cell As Cell = If(m Is Nothing, mCells(r)(c), mCells(m.Row1)(m.Col1))
                    Using back As New SolidBrush(If(Enabled, cell.BackColor, cell.DisabledBackColor))
                        g.FillRectangle(back, rc)
                    End Using
                    g.DrawRectangle(grid, rc.X, rc.Y, rc.Width - 1, rc.Height - 1)
                    If mEditor IsNot Nothing AndAlso cell Is mCells(mEditRow)(mEditCol) Then Continue For
                    DrawText(g, cell.Text, Font, If(Enabled, ForeColor, SystemColors.GrayText), rc, cell.AlignHorizontal)
                Next
            Next
            If mActiveRow >= 0 AndAlso mActiveRow < mCells.Count AndAlso mActiveCol < mColumns.Count Then
                Dim rc As Rectangle = CellBounds(mActiveCol, mActiveRow)
                Using active As New Pen(If(Focused OrElse ContainsFocus, SystemColors.Highlight, SystemColors.ControlDarkDark), 2)
                    g.DrawRectangle(active, rc.X + 1, rc.Y + 1, rc.Width - 2, rc.Height - 2)
                End Using
            End If
            ' column headers
            g.SetClip(New Rectangle(area.Left, 0, area.Width, mHeaderHeight))
            For c As Integer = 0 To mColumns.Count - 1
                If mColumns(c).Hidden Then Continue For
                Dim rc As New Rectangle(ColumnLeft(c), 0, mColumns(c).Width, mHeaderHeight)
                g.FillRectangle(headerBack, rc)
                g.DrawRectangle(grid, rc.X, rc.Y, rc.Width - 1, rc.Height - 1)
                DrawText(g, mColumns(c).Caption, Font, SystemColors.ControlText, rc, AlignHorizontal.Center)
            Next
            ' row headers
            If mRowHeaderWidth > 0 Then
                g.SetClip(New Rectangle(0, area.Top, mRowHeaderWidth, area.Height))
                For r As Integer = mTopRow To lastRow
                    Dim m As Range = MergeAt(mRowHeaders.Merges, 0, r)
                    If m IsNot Nothing AndAlso r <> Math.Max(m.Row1, mTopRow) Then Continue For
                    Dim first As Integer = If(m Is Nothing, r, m.Row1)
                    Dim rc As New Rectangle(0, RowTop(first), mRowHeaderWidth, If(m Is Nothing, mRows.List(r).Height, SpanHeight(m.Row1, m.Row2)))
                    Dim isActive As Boolean = mActiveRow >= first AndAlso mActiveRow <= If(m Is Nothing, r, m.Row2)
                    Using back As New SolidBrush(If(isActive, SystemColors.ControlDark, SystemColors.Control))
                        g.FillRectangle(back, rc)
                    End Using
                    g.DrawRectangle(grid, rc.X, rc.Y, rc.Width - 1, rc.Height - 1)
                    Dim value As Object = mRowHeaders.List(first).Value
                    Dim text As String = If(value Is Nothing, (first + 1).ToString(CultureInfo.InvariantCulture), Convert.ToString(value))
                    DrawText(g, text, mRowHeaders.Font, SystemColors.ControlText, rc, AlignHorizontal.Center)
                Next
                g.ResetClip()
                Dim corner As New Rectangle(0, 0, mRowHeaderWidth, mHeaderHeight)
                g.FillRectangle(headerBack, corner)
                g.DrawRectangle(grid, 0, 0, mRowHeaderWidth - 1, mHeaderHeight - 1)
            End If
            g.ResetClip()
        End Using
    End Sub

    Private Function FirstShownColumn(ByVal m As Range) As Integer
        For c As Integer = m.Col1 To m.Col2
            If Not mColumns(c).Hidden Then Return c
        Next
        Return m.Col1
    End Function

    Private Shared Sub DrawText(ByVal g As Graphics, ByVal text As String, ByVal font As Font, ByVal color As Color,
                                ByVal rc As Rectangle, ByVal align As AlignHorizontal)
        If text = "" Then Return
        Using format As New StringFormat(), brush As New SolidBrush(color)
            format.Alignment = If(align = AlignHorizontal.Right, StringAlignment.Far,
                                  If(align = AlignHorizontal.Center, StringAlignment.Center, StringAlignment.Near))
            format.LineAlignment = StringAlignment.Center
            format.Trimming = StringTrimming.Character
            Dim box As New RectangleF(rc.X + 3, rc.Y + 1, Math.Max(0, rc.Width - 6), Math.Max(0, rc.Height - 2))
            g.DrawString(text.Replace(vbCrLf, vbLf), font, brush, box, format)
        End Using
    End Sub

    '---- active cell, mouse and keys

    Private Sub SnapActive()
        Dim m As Range = MergeAt(mMerges, mActiveCol, mActiveRow)
        If m IsNot Nothing Then mActiveCol = m.Col1 : mActiveRow = m.Row1
    End Sub

    Private Sub SetActive(ByVal col As Integer, ByVal row As Integer)
        mActiveCol = col : mActiveRow = row
        SnapActive()
        EnsureVisible()
        Invalidate()
    End Sub

    Private Function HitTest(ByVal p As Point, ByRef col As Integer, ByRef row As Integer) As Boolean
        If Not DataArea().Contains(p) Then Return False
        row = -1 : col = -1
        For r As Integer = mTopRow To mCells.Count - 1
            Dim y As Integer = RowTop(r)
            If p.Y >= y AndAlso p.Y < y + mRows.List(r).Height Then row = r : Exit For
        Next
        For c As Integer = 0 To mColumns.Count - 1
            Dim x As Integer = ColumnLeft(c)
            If ColumnWidth(c) > 0 AndAlso p.X >= x AndAlso p.X < x + ColumnWidth(c) Then col = c : Exit For
        Next
        Return row >= 0 AndAlso col >= 0
    End Function

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        EndEdit(True)
        If CanFocus AndAlso Not Focused Then Focus()
        Dim col, row As Integer
        If e.Button = MouseButtons.Left AndAlso HitTest(e.Location, col, row) Then SetActive(col, row)
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseDoubleClick(ByVal e As MouseEventArgs)
        MyBase.OnMouseDoubleClick(e)
        Dim col, row As Integer
        If e.Button = MouseButtons.Left AndAlso HitTest(e.Location, col, row) Then BeginEdit(Nothing)
    End Sub

    Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
        Select Case keyData And Keys.KeyCode
            Case Keys.Up, Keys.Down, Keys.Left, Keys.Right : Return True
        End Select
        Return MyBase.IsInputKey(keyData)
    End Function

    ''' <summary>Raises KeyDown; unless a handler marks it handled, arrows and Enter move the active
    ''' cell, F2 starts editing and Delete clears the cell.</summary>
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If e.Handled OrElse mCells.Count = 0 OrElse mColumns.Count = 0 Then Return
        If mActiveRow < 0 Then
            Select Case e.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Enter
                    SetActive(NextShownColumn(-1, 1, 0), 0) : e.Handled = True
            End Select
            Return
        End If
        Dim m As Range = MergeAt(mMerges, mActiveCol, mActiveRow)
        Select Case e.KeyCode
            Case Keys.Down, Keys.Enter
                Dim nextRow As Integer = If(m Is Nothing, mActiveRow, m.Row2) + 1
                If nextRow < mCells.Count Then SetActive(mActiveCol, nextRow)
                e.Handled = True
            Case Keys.Up
                If mActiveRow > 0 Then SetActive(mActiveCol, mActiveRow - 1)
                e.Handled = True
            Case Keys.Right
                SetActive(NextShownColumn(If(m Is Nothing, mActiveCol, m.Col2), 1, mActiveCol), mActiveRow) : e.Handled = True
            Case Keys.Left
                SetActive(NextShownColumn(mActiveCol, -1, mActiveCol), mActiveRow) : e.Handled = True
            Case Keys.F2
                BeginEdit(Nothing) : e.Handled = True
            Case Keys.Delete
                If mEditType <> EditType.ReadOnly AndAlso Enabled Then
                    Dim cell As Cell = mCells(mActiveRow)(mActiveCol)
                    If cell.Text <> "" Then
                        cell.Value = Nothing
                        RaiseEvent ValueChanged(Me, New ValueChangedEventArgs())
                    End If
                End If
                e.Handled = True
        End Select
    End Sub

    Private Function NextShownColumn(ByVal from As Integer, ByVal stepBy As Integer, ByVal fallback As Integer) As Integer
        Dim c As Integer = from + stepBy
        While c >= 0 AndAlso c < mColumns.Count
            If Not mColumns(c).Hidden AndAlso mColumns(c).Width > 0 Then Return c
            c += stepBy
        End While
        Return fallback
    End Function

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        MyBase.OnKeyPress(e)
        If e.Handled OrElse Char.IsControl(e.KeyChar) Then Return
        BeginEdit(e.KeyChar.ToString())
        e.Handled = True
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        MyBase.OnGotFocus(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
        MyBase.OnLostFocus(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        EndEdit(True)
        MyBase.OnEnabledChanged(e)
        Invalidate()
    End Sub

    '---- in-place editing

    ''' <summary>Starts editing the active cell, unless the sheet is read-only or disabled, or an
    ''' EnterEdit handler cancels. typed is the character that started it, or Nothing.</summary>
    Private Sub BeginEdit(ByVal typed As String)
        If mEditor IsNot Nothing OrElse Not Enabled OrElse mEditType = EditType.ReadOnly Then Return
        If mActiveRow < 0 OrElse mActiveRow >= mCells.Count OrElse mActiveCol < 0 OrElse mActiveCol >= mColumns.Count Then Return
        Dim args As New EnterEditEventArgs()
        RaiseEvent EnterEdit(Me, args)
        If args.Cancel OrElse mActiveRow < 0 OrElse mActiveRow >= mCells.Count Then Return
        EnsureVisible()
        mEditCol = mActiveCol : mEditRow = mActiveRow
        Dim cell As Cell = mCells(mEditRow)(mEditCol)
        Dim rc As Rectangle = Rectangle.Intersect(CellBounds(mEditCol, mEditRow), DataArea())
        If cell.Editor IsNot Nothing Then
            With mComboEditor
                .Items.Clear()
                .Items.AddRange(cell.Editor.Items.ToArray())
                .DropDownStyle = If(cell.Editor.Editable, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
                .DropDownWidth = Math.Max(rc.Width, cell.Editor.DropDownWidth)
                .Font = Font
                Dim index As Integer = cell.Editor.IndexOf(cell.Value)
                .SelectedIndex = index
                If index < 0 AndAlso cell.Editor.Editable Then .Text = cell.Text
                If typed IsNot Nothing Then
                    If cell.Editor.Editable Then
                        .Text = If(mEditType = EditType.OverType, typed, .Text & typed)
                        .SelectionStart = .Text.Length
                    Else
                        For i As Integer = 0 To .Items.Count - 1
                            If Convert.ToString(.Items(i)).StartsWith(typed, StringComparison.CurrentCultureIgnoreCase) Then .SelectedIndex = i : Exit For
                        Next
                    End If
                End If
                .SetBounds(rc.X, rc.Y + Math.Max(0, (rc.Height - .Height) \ 2), rc.Width, rc.Height)
            End With
            mEditor = mComboEditor
        Else
            With mTextEditor
                .Font = Font
                .ImeMode = cell.ImeMode
                .TextAlign = If(cell.AlignHorizontal = AlignHorizontal.Right, HorizontalAlignment.Right,
                                If(cell.AlignHorizontal = AlignHorizontal.Center, HorizontalAlignment.Center, HorizontalAlignment.Left))
                .BackColor = cell.BackColor
                .Text = If(typed Is Nothing, cell.Text, If(mEditType = EditType.OverType, typed, cell.Text & typed))
                .SelectionStart = .Text.Length
                .SetBounds(rc.X + 2, rc.Y + 2, Math.Max(1, rc.Width - 4), Math.Max(1, rc.Height - 4))
            End With
            mEditor = mTextEditor
        End If
        mEditor.Visible = True
        mEditor.BringToFront()
        mEditor.Focus()
    End Sub

    ''' <summary>Ends editing. With commit, a changed value is written (a combo writes the chosen
    ''' index as an Integer) and ValueChanged is raised, the active cell still on that cell.</summary>
    Private Sub EndEdit(ByVal commit As Boolean)
        If mEditor Is Nothing OrElse mEnding Then Return
        mEnding = True
        Try
            Dim editor As Control = mEditor
            mEditor = Nothing
            Dim changed As Boolean = False
            If commit AndAlso mEditRow < mCells.Count AndAlso mEditCol < mColumns.Count Then
                Dim cell As Cell = mCells(mEditRow)(mEditCol)
                If editor Is mComboEditor Then
                    Dim newValue As Object = cell.Value
                    If mComboEditor.SelectedIndex >= 0 Then
                        newValue = mComboEditor.SelectedIndex
                    ElseIf mComboEditor.DropDownStyle = ComboBoxStyle.DropDown AndAlso mComboEditor.Text <> cell.Text Then
                        newValue = mComboEditor.Text
                    End If
                    If Not Object.Equals(newValue, cell.Value) Then cell.Value = newValue : changed = True
                ElseIf mTextEditor.Text <> cell.Text Then
                    cell.Value = mTextEditor.Text
                    changed = True
                End If
            End If
            If editor.ContainsFocus Then Focus()
            editor.Visible = False
            If changed Then RaiseEvent ValueChanged(Me, New ValueChangedEventArgs())
            Invalidate()
        Finally
            mEnding = False
        End Try
    End Sub

    Private Sub Editor_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles mTextEditor.LostFocus, mComboEditor.LostFocus
        If sender Is mEditor AndAlso Not mComboEditor.DroppedDown Then EndEdit(True)
    End Sub

    Private Sub Editor_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles mTextEditor.KeyDown, mComboEditor.KeyDown
        If sender IsNot mEditor Then Return
        Select Case e.KeyCode
            Case Keys.Escape
                e.SuppressKeyPress = True
                EndEdit(False)
            Case Keys.Enter, Keys.Up, Keys.Down
                If e.KeyCode <> Keys.Enter AndAlso sender Is mComboEditor Then Return
                e.SuppressKeyPress = True
                EndEdit(True)
                OnKeyDown(New KeyEventArgs(e.KeyData))
        End Select
    End Sub
End Class
