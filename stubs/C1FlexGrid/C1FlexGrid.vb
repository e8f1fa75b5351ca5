' Stand-in for the ComponentOne flex grid (C1.Win.C1FlexGrid), a commercial control that no
' package registry serves. It keeps the members that AutoFile's lists call: row 0 is the header
' row with the column captions, data rows start at 1, hidden columns keep their values, a click
' selects a row and every other data row takes Styles.Alternate.BackColor. StyleInfo and
' SupportInfo are kept as given and never read.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Public Enum TextAlignEnum
    LeftCenter
    CenterCenter
    RightCenter
    GeneralCenter
End Enum

Public Enum ClearFlags
    All
End Enum

Public Enum AllowDraggingEnum
    None
End Enum

Public Enum AllowSortingEnum
    None
End Enum

Public Enum FocusRectEnum
    None
End Enum

Public Enum KeyActionEnum
    None
End Enum

Public Enum SelectionModeEnum
    Row
End Enum

Namespace Util.BaseControls
    Public Enum BorderStyleEnum
        None
    End Enum
End Namespace

Public Class CellStyle
    Public Property BackColor As Color = Color.Empty
End Class

Public Class CellStyleCollection
    Public ReadOnly Property Alternate As New CellStyle
End Class

Public Class Row
    Friend Cells As New List(Of Object)
    Public Property TextAlign As TextAlignEnum = TextAlignEnum.GeneralCenter
End Class

Public Class Column
    Public Property Caption As String = ""
    Public Property Width As Integer = 60
    Public Property Visible As Boolean = True
    Public Property TextAlign As TextAlignEnum = TextAlignEnum.GeneralCenter
End Class

Friend Module Counts
    ' Drops items from the end, or adds new ones, until the list holds count items.
    Sub SetCount(Of T As New)(ByVal items As List(Of T), ByVal count As Integer)
        While items.Count > count
            items.RemoveAt(items.Count - 1)
        End While
        While items.Count < count
            items.Add(New T)
        End While
    End Sub
End Module

Public Class RowCollection
    Private ReadOnly grid As C1FlexGrid
    Friend Items As New List(Of Row)

    Friend Sub New(ByVal owner As C1FlexGrid)
        grid = owner
    End Sub

    Public Property Count As Integer
        Get
            Return Items.Count
        End Get
        Set(ByVal value As Integer)
            SetCount(Items, value)
            grid.Changed()
        End Set
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As Row
        Get
            Return Items(index)
        End Get
    End Property

    Public Function Add() As Row
        Count = Items.Count + 1
        Return Items(Items.Count - 1)
    End Function
End Class

Public Class ColumnCollection
    Private ReadOnly grid As C1FlexGrid
    Friend Items As New List(Of Column)

    Friend Sub New(ByVal owner As C1FlexGrid)
        grid = owner
    End Sub

    ''' <summary>
    ''' Fixed is only stored here and drawing ignores it, whereas ComponentOne's grid draws its
    ''' fixed columns as non-scrolling header cells.
    ''' </summary>
    Public Property Fixed As Integer

    Public Property Count As Integer
        Get
            Return Items.Count
        End Get
        Set(ByVal value As Integer)
            SetCount(Items, value)
            grid.Changed()
        End Set
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As Column
        Get
            Return Items(index)
        End Get
    End Property
End Class

Public Class C1FlexGrid
    Inherits Control

    Private Const RowHeight As Integer = 18
    Private selectedRow As Integer = -1
    Private topRow As Integer = 1
    Private redrawOn As Boolean = True
    Private ReadOnly scroll As New VScrollBar

    Public ReadOnly Property Rows As RowCollection
    Public ReadOnly Property Cols As ColumnCollection
    Public ReadOnly Property Styles As New CellStyleCollection

    ''' <summary>
    ''' These settings are stored and never read. So, unlike ComponentOne's grid, this stub allows
    ''' no in-cell editing, sorting, dragging or automatic resizing whatever they are set to, and it
    ''' shows only its own vertical scroll bar.
    ''' </summary>
    Public Property AllowDragging As AllowDraggingEnum
    Public Property AllowEditing As Boolean
    Public Property AllowSorting As AllowSortingEnum
    Public Property AutoResize As Boolean
    Public Property BorderStyle As Util.BaseControls.BorderStyleEnum
    Public Property FocusRect As FocusRectEnum
    Public Property KeyActionEnter As KeyActionEnum
    Public Property ScrollBars As ScrollBars
    Public Property SelectionMode As SelectionModeEnum
    Public Property ShowSort As Boolean
    Public Property StyleInfo As String
    Public Property SupportInfo As String

    Public Sub New()
        Rows = New RowCollection(Me)
        Cols = New ColumnCollection(Me)
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.Selectable, True)
        scroll.Dock = DockStyle.Right
        scroll.Visible = False
        AddHandler scroll.ValueChanged, AddressOf ScrollMoved
        Controls.Add(scroll)
    End Sub

    Private Sub ScrollMoved(ByVal sender As Object, ByVal e As EventArgs)
        topRow = scroll.Value + 1
        Invalidate()
    End Sub

    ' The selected data row; -1 when the grid has none.
    Public Property Row As Integer
        Get
            Return selectedRow
        End Get
        Set(ByVal value As Integer)
            selectedRow = value
            ShowRow(value)
            Invalidate()
        End Set
    End Property

    Public Property RowSel As Integer
        Get
            Return selectedRow
        End Get
        Set(ByVal value As Integer)
            Row = value
        End Set
    End Property

    Public Property Redraw As Boolean
        Get
            Return redrawOn
        End Get
        Set(ByVal value As Boolean)
            redrawOn = value
            If value Then Changed()
        End Set
    End Property

    ' Row 0 answers with the column captions.
    Default Public Property Item(ByVal rowIndex As Integer, ByVal colIndex As Integer) As Object
        Get
            If rowIndex = 0 Then Return Cols(colIndex).Caption
            Dim cells As List(Of Object) = Rows(rowIndex).Cells
            If colIndex < cells.Count Then Return cells(colIndex)
            Return Nothing
        End Get
        Set(ByVal value As Object)
            If rowIndex = 0 Then
                Cols(colIndex).Caption = If(value Is Nothing, "", value.ToString())
            Else
                Dim cells As List(Of Object) = Rows(rowIndex).Cells
                While cells.Count <= colIndex
                    cells.Add(Nothing)
                End While
                cells(colIndex) = value
            End If
            If redrawOn Then Invalidate()
        End Set
    End Property

    Public Function GetData(ByVal rowIndex As Integer, ByVal colIndex As Integer) As Object
        Return Item(rowIndex, colIndex)
    End Function

    Public Sub RemoveItem(ByVal rowIndex As Integer)
        Rows.Items.RemoveAt(rowIndex)
        Changed()
    End Sub

    ''' <summary>
    ''' The flags argument is ignored. Only cell values and captions are cleared; the row count, the
    ''' column count, alignments and the alternate colour all stay. ComponentOne's ClearFlags.All
    ''' also clears styles.
    ''' </summary>
    Public Sub Clear(ByVal flags As ClearFlags)
        For Each r As Row In Rows.Items
            r.Cells.Clear()
        Next
        For Each c As Column In Cols.Items
            c.Caption = ""
        Next
        Changed()
    End Sub

    ' Keeps the selection on a data row and the scroll bar in step with the row count.
    Friend Sub Changed()
        If selectedRow >= Rows.Count Then selectedRow = Rows.Count - 1
        If selectedRow < 1 Then selectedRow = If(Rows.Count > 1, 1, -1)
        Dim visibleRows As Integer = Math.Max(1, ClientSize.Height \ RowHeight - 1)
        Dim hidden As Integer = Math.Max(0, Rows.Count - 1 - visibleRows)
        scroll.Visible = hidden > 0
        scroll.Maximum = hidden + scroll.LargeChange - 1
        If topRow > hidden + 1 Then topRow = hidden + 1
        If redrawOn Then Invalidate()
    End Sub

    Private Sub ShowRow(ByVal rowIndex As Integer)
        Dim visibleRows As Integer = Math.Max(1, ClientSize.Height \ RowHeight - 1)
        If rowIndex < 1 Then Return
        If rowIndex < topRow Then topRow = rowIndex
        If rowIndex >= topRow + visibleRows Then topRow = rowIndex - visibleRows + 1
        If scroll.Visible Then scroll.Value = Math.Min(topRow - 1, scroll.Maximum)
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        Changed()
    End Sub

    Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
        Return keyData = Keys.Enter OrElse keyData = Keys.Up OrElse keyData = Keys.Down OrElse MyBase.IsInputKey(keyData)
    End Function

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If e.Handled Then Return
        If e.KeyCode = Keys.Down AndAlso selectedRow < Rows.Count - 1 Then Row = selectedRow + 1
        If e.KeyCode = Keys.Up AndAlso selectedRow > 1 Then Row = selectedRow - 1
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        Focus()
        Dim clicked As Integer = e.Y \ RowHeight - 1 + topRow
        If e.Y >= RowHeight AndAlso clicked < Rows.Count Then Row = clicked
    End Sub

    Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
        MyBase.OnMouseWheel(e)
        If scroll.Visible Then scroll.Value = Math.Max(0, Math.Min(scroll.Maximum - scroll.LargeChange + 1, scroll.Value - Math.Sign(e.Delta)))
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        g.Clear(BackColor)
        If Rows.Count = 0 Then Return
        Dim y As Integer = 0
        DrawRow(g, 0, y, SystemColors.Control, True)
        For r As Integer = topRow To Rows.Count - 1
            y += RowHeight
            If y > ClientSize.Height Then Exit For
            Dim back As Color = BackColor
            If r = selectedRow Then
                back = SystemColors.Highlight
            ElseIf r Mod 2 = 0 AndAlso Not Styles.Alternate.BackColor.IsEmpty Then
                back = Styles.Alternate.BackColor
            End If
            DrawRow(g, r, y, back, False)
        Next
    End Sub

    Private Sub DrawRow(ByVal g As Graphics, ByVal r As Integer, ByVal y As Integer, ByVal back As Color, ByVal header As Boolean)
        Dim x As Integer = 0
        Dim fore As Color = If(back = SystemColors.Highlight, SystemColors.HighlightText, ForeColor)
        For c As Integer = 0 To Cols.Count - 1
            Dim col As Column = Cols(c)
            If Not col.Visible Then Continue For
            Dim cell As New Rectangle(x, y, col.Width, RowHeight)
            Using b As New SolidBrush(back)
                g.FillRectangle(b, cell)
            End Using
            g.DrawRectangle(SystemPens.ControlDark, cell)
            Dim align As TextAlignEnum = If(header, Rows(0).TextAlign, col.TextAlign)
            Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis
            ' GeneralCenter falls through both branches and is drawn left-aligned for every value,
            ' whereas ComponentOne's general alignment puts numbers on the right.
            If align = TextAlignEnum.RightCenter Then
                flags = flags Or TextFormatFlags.Right
            ElseIf align = TextAlignEnum.CenterCenter Then
                flags = flags Or TextFormatFlags.HorizontalCenter
            End If
            Dim value As Object = Item(r, c)
            TextRenderer.DrawText(g, If(value Is Nothing, "", value.ToString()), Font, cell, fore, flags)
            x += col.Width
        Next
    End Sub
End Class
