' Stand-in for ComponentOne's C1.Win.C1FlexGrid grid control (served by no registry here): a grid that holds,
' draws and edits cells, with the members, enums and events the forms use. Excel files go through NPOI.
Namespace Global.C1.Win.C1FlexGrid.Util.BaseControls
    Public Enum BorderStyleEnum
        None
        FixedSingle
        Fixed3D
        Light3D
        XpThemes
        Flat
    End Enum
End Namespace

Namespace Global.C1.Win.C1FlexGrid
    Public Enum AutoSearchEnum
        None
        FromTop
        FromCursor
    End Enum
    Public Enum FocusRectEnum
        None
        Light
        Heavy
    End Enum
    ''' <summary>
    ''' This stub's enum has only Default and Row. The library's SelectionModeEnum also offers cell,
    ''' cell-range, row-range, column, column-range and list-box modes, and the grid here keeps no
    ''' range selection at all.
    ''' </summary>
    Public Enum SelectionModeEnum
        [Default]
        Row = 3
    End Enum
    Public Enum KeyActionEnum
        None
        MoveDown
        MoveAcross
        MoveAcrossOut
    End Enum
    ''' <summary>
    ''' The stub's enum has only None and Free. The library also has restricted, spill, node and
    ''' custom merging modes. Free changes nothing here, while the library merges adjacent cells
    ''' that hold equal values.
    ''' </summary>
    Public Enum AllowMergingEnum
        None
        Free
    End Enum
    ''' <summary>
    ''' This stub's enum offers only Clear and Sum. The library's AggregateEnum also has Average,
    ''' Count, Max, Min and other aggregates for Subtotal.
    ''' </summary>
    Public Enum AggregateEnum
        None
        Clear
        Sum
    End Enum
    <Flags()> Public Enum TreeStyleFlags
        None = 0
        Symbols = 2
        SimpleLeaf = 3
        CompleteLeaf = 7
    End Enum
    ''' <summary>
    ''' This stub's enum has only IncludeFixedCells. The library's FileFlags has more options, such
    ''' as saving values as displayed or only visible cells, and this stub's SaveExcel and LoadExcel
    ''' ignore every other bit.
    ''' </summary>
    <Flags()> Public Enum FileFlags
        None = 0
        IncludeFixedCells = 1
    End Enum

    Public Delegate Sub RowColEventHandler(ByVal sender As Object, ByVal e As RowColEventArgs)
    Public Class RowColEventArgs
        Inherits EventArgs
        Public ReadOnly Row As Integer, Col As Integer
        Public Cancel As Boolean
        Public Sub New(ByVal row As Integer, ByVal col As Integer)
            Me.Row = row : Me.Col = col
        End Sub
    End Class

    ''' <summary>Colours and font of one named style; Color.Empty / Nothing means "not set".</summary>
    Public Class CellStyle
        ''' <summary>
        ''' The style here holds only back colour, fore colour and font. The library's CellStyle
        ''' also carries alignment, borders, margins, format and other settings, and none of these
        ''' exist in this stub.
        ''' </summary>
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Font As Font
    End Class

    ''' <summary>Named styles read from the designer's "Name{BackColor:..;ForeColor:..;Font:..;}" list.</summary>
    Public Class CellStyleCollection
        Private ReadOnly _styles As New Dictionary(Of String, CellStyle)(StringComparer.OrdinalIgnoreCase)
        Public Sub New(ByVal def As String)
            C1FlexGrid.ForEachSetting(def, Sub(name, key, v)
                                               Dim st As CellStyle = Item(name), f() As String = v.Split(","c)
                                               ' Keys other than BackColor, ForeColor and Font are
                                               ' dropped here. The library's style strings also
                                               ' carry entries such as TextAlign, Border and
                                               ' Format, and those take effect there.
                                               Select Case key
                                                   Case "BackColor" : st.BackColor = Color.FromName(v)
                                                   Case "ForeColor" : st.ForeColor = Color.FromName(v)
                                                   Case "Font" : st.Font = New Font(f(0), CSng(Val(f(1).Replace("pt", ""))), If(v.Contains("Bold"), FontStyle.Bold, FontStyle.Regular))
                                               End Select
                                           End Sub)
        End Sub
        Default Public ReadOnly Property Item(ByVal name As String) As CellStyle
            Get
                If Not _styles.ContainsKey(name) Then _styles(name) = New CellStyle()
                Return _styles(name)
            End Get
        End Property
    End Class

    Public Class Row
        ''' <summary>
        ''' Rows here have no height or visibility of their own, so every row is drawn at
        ''' Rows.DefaultSize. The library's Row class offers both a per-row Height and Visible.
        ''' </summary>
        Friend ReadOnly Data As New Dictionary(Of Column, Object)
        ''' <summary>
        ''' IsNode, Collapsed and Level are Friend here, so only Subtotal can make node rows. The
        ''' library lets calling code set Row.IsNode and reach the row's Node with its Level and
        ''' Collapsed state.
        ''' </summary>
        Friend IsNode, Collapsed As Boolean, Level, Depth As Integer, NodeStyle As String
        Private _style As CellStyle
        Public ReadOnly Property StyleNew As CellStyle
            Get
                If _style Is Nothing Then _style = New CellStyle()
                Return _style
            End Get
        End Property
        Friend ReadOnly Property Style As CellStyle
            Get
                Return _style
            End Get
        End Property
        Friend Sub ClearStyle()
            _style = Nothing
        End Sub
    End Class

    Public Class Column
        Private ReadOnly g As C1FlexGrid
        Private _visible As Boolean = True, _width As Integer = -1
        Friend TextAlign As String = "", TextAlignFixed As String = ""
        Public Property Name As String = ""
        Public Property Caption As String = ""
        Public Property DataType As Type
        Public Property Format As String = ""
        Public Property AllowEditing As Boolean = True
        Public Property Editor As Control
        Friend Sub New(ByVal grid As C1FlexGrid)
            g = grid
        End Sub
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value : g.Changed()
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return If(_width < 0, g.Cols.DefaultSize, _width)
            End Get
            Set(ByVal value As Integer)
                _width = value : g.Changed()
            End Set
        End Property
        Public ReadOnly Property Index As Integer
            Get
                Return g.Cols.List.IndexOf(Me)
            End Get
        End Property
        ''' <summary>Left edge in the unscrolled grid: the widths of the visible columns before it.</summary>
        Public ReadOnly Property Left As Integer
            Get
                Dim x As Integer = 0
                For i As Integer = 0 To Index - 1
                    If g.Cols(i).Visible Then x += g.Cols(i).Width
                Next
                Return x
            End Get
        End Property
        Public ReadOnly Property Right As Integer
            Get
                Return Left + If(Visible, Width, 0)
            End Get
        End Property
    End Class

    Public Class RowCollection
        Private ReadOnly g As C1FlexGrid
        Friend ReadOnly List As New List(Of Row)
        Private _fixed As Integer = 1, _size As Integer
        Friend Sub New(ByVal grid As C1FlexGrid)
            g = grid
        End Sub
        Default Public ReadOnly Property Item(ByVal index As Integer) As Row
            Get
                Return List(index)
            End Get
        End Property
        Public Property Count As Integer
            Get
                Return List.Count
            End Get
            Set(ByVal value As Integer)
                If value < List.Count Then List.RemoveRange(value, List.Count - value)
                While List.Count < value
                    List.Add(New Row())
                End While
                g.Changed()
            End Set
        End Property
        Public Property Fixed As Integer
            Get
                Return _fixed
            End Get
            Set(ByVal value As Integer)
                _fixed = value : g.Changed()
            End Set
        End Property
        ''' <summary>Row height in pixels (from the font unless set).</summary>
        Public Property DefaultSize As Integer
            Get
                Return If(_size > 0, _size, g.Font.Height + 4)
            End Get
            Set(ByVal value As Integer)
                _size = value : g.Changed()
            End Set
        End Property
        Public Function Add() As Row
            Return Insert(List.Count)
        End Function
        Public Function Insert(ByVal index As Integer) As Row
            Dim r As New Row()
            List.Insert(index, r)
            g.Changed()
            Return r
        End Function
        Public Sub Remove(ByVal index As Integer)
            List.RemoveAt(index)
            g.Changed()
        End Sub
    End Class

    Public Class ColumnCollection
        Private ReadOnly g As C1FlexGrid
        Friend ReadOnly List As New List(Of Column)
        Private _fixed As Integer = 1
        Public Property DefaultSize As Integer = 75
        Friend Sub New(ByVal grid As C1FlexGrid)
            g = grid
        End Sub
        Default Public ReadOnly Property Item(ByVal index As Integer) As Column
            Get
                Return List(index)
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal name As String) As Column
            Get
                Return List(IndexOf(name))
            End Get
        End Property
        Public Function IndexOf(ByVal name As String) As Integer
            Dim i As Integer = List.FindIndex(Function(c) String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase))
            If i < 0 Then Throw New ArgumentException("No column named " & name)
            Return i
        End Function
        Public Property Count As Integer
            Get
                Return List.Count
            End Get
            Set(ByVal value As Integer)
                If value < List.Count Then List.RemoveRange(value, List.Count - value)
                While List.Count < value
                    List.Add(New Column(g))
                End While
                g.Changed()
            End Set
        End Property
        Public Property Fixed As Integer
            Get
                Return _fixed
            End Get
            Set(ByVal value As Integer)
                _fixed = value : g.Changed()
            End Set
        End Property
        Public Function Add() As Column
            Return Insert(List.Count)
        End Function
        Public Function Insert(ByVal index As Integer) As Column
            Dim c As New Column(g)
            List.Insert(index, c)
            g.Changed()
            Return c
        End Function
        Public Sub Remove(ByVal index As Integer)
            List.RemoveAt(index)
            g.Changed()
        End Sub
    End Class

    Public Class GridTree
        Private ReadOnly g As C1FlexGrid
        Private _column As Integer = -1, _style As TreeStyleFlags = TreeStyleFlags.SimpleLeaf
        Friend Sub New(ByVal grid As C1FlexGrid)
            g = grid
        End Sub
        Public Property Column As Integer
            Get
                Return _column
            End Get
            Set(ByVal value As Integer)
                _column = value : g.Invalidate()
            End Set
        End Property
        Public Property Style As TreeStyleFlags
            Get
                Return _style
            End Get
            Set(ByVal value As TreeStyleFlags)
                _style = value : g.Invalidate()
            End Set
        End Property
    End Class

    Public Class C1FlexGrid
        Inherits System.Windows.Forms.Control
        Implements System.ComponentModel.ISupportInitialize

        ''' <summary>
        ''' AfterEdit is the only event this stub raises. The library's grid also raises BeforeEdit,
        ''' StartEdit, ValidateEdit and row/column-change events, so handlers for those never run
        ''' here.
        ''' </summary>
        Public Event AfterEdit As RowColEventHandler

        Private Const Indent As Integer = 12
        Private _row As Integer = -1, _col As Integer = -1, _top, _left As Integer, _init, _dirty As Boolean
        Private ReadOnly vbar As New VScrollBar(), hbar As New HScrollBar()
        Private ReadOnly _box As New EditBox()
        Private _editor As Control, _editRow, _editCol As Integer, _enterDone As Boolean
        Private _search As String = "", _searchTime As DateTime
        Private _colInfo As String = "", _source As Object, _view As DataView

        Public ReadOnly Property Rows As RowCollection
        Public ReadOnly Property Cols As ColumnCollection
        Public ReadOnly Property Tree As GridTree
        Public Property AllowEditing As Boolean = True
        Public Property AutoSearch As AutoSearchEnum
        Public Property SelectionMode As SelectionModeEnum
        Public Property KeyActionEnter As KeyActionEnum = KeyActionEnum.MoveDown
        Public Property KeyActionTab As KeyActionEnum
        Public Property AutoGenerateColumns As Boolean = True
        Public Property Styles As New CellStyleCollection("")
        ' Look-only settings: kept, not acted on.
        Public Property BorderStyle As Util.BaseControls.BorderStyleEnum
        Public Property FocusRect As FocusRectEnum = FocusRectEnum.Light
        Public Property ScrollTips As Boolean
        Public Property ShowCellLabels As Boolean
        Public Property AllowMerging As AllowMergingEnum
        Public Property ExtendLastCol As Boolean

        Public Sub New()
            Rows = New RowCollection(Me)
            Cols = New ColumnCollection(Me)
            Tree = New GridTree(Me)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            vbar.Dock = DockStyle.Right : hbar.Dock = DockStyle.Bottom
            vbar.Visible = False : hbar.Visible = False
            _box.Visible = False : _box.BorderStyle = System.Windows.Forms.BorderStyle.None
            Controls.AddRange(New Control() {vbar, hbar, _box})
            AddHandler vbar.ValueChanged, Sub() ScrollTo(vbar.Value, _left)
            AddHandler hbar.ValueChanged, Sub() ScrollTo(_top, hbar.Value)
            AddHandler _box.KeyDown, AddressOf EditorKeyDown
            AddHandler _box.Leave, AddressOf EditorLeave
            Rows.Count = 50
            Cols.Count = 10
        End Sub

#Region "Cells"
        Default Public Property Item(ByVal row As Integer, ByVal col As Integer) As Object
            Get
                Return GetData(row, col)
            End Get
            Set(ByVal value As Object)
                SetData(row, col, value)
            End Set
        End Property
        Default Public Property Item(ByVal row As Integer, ByVal colName As String) As Object
            Get
                Return GetData(row, Cols.IndexOf(colName))
            End Get
            Set(ByVal value As Object)
                SetData(row, Cols.IndexOf(colName), value)
            End Set
        End Property

        ''' <summary>Row 0, when it is fixed, is the caption row: it reads and writes the column captions.</summary>
        Public Function GetData(ByVal row As Integer, ByVal col As Integer) As Object
            Dim c As Column = Cols(col)
            If row = 0 AndAlso Rows.Fixed > 0 Then Return c.Caption
            Dim v As Object = Nothing
            Rows(row).Data.TryGetValue(c, v)
            Return v
        End Function
        Public Function GetData(ByVal row As Integer, ByVal colName As String) As Object
            Return GetData(row, Cols.IndexOf(colName))
        End Function

        ''' <summary>Stores a value, converted to the column's DataType where it converts.</summary>
        Public Sub SetData(ByVal row As Integer, ByVal col As Integer, ByVal value As Object)
            Dim c As Column = Cols(col)
            If row = 0 AndAlso Rows.Fixed > 0 Then
                c.Caption = Convert.ToString(value)
            Else
                Dim r As Row = Rows(row), v As Object = Nothing
                r.Data(c) = If(TryCoerce(value, c.DataType, v), v, value)
            End If
            Invalidate()
        End Sub
        Public Sub SetData(ByVal row As Integer, ByVal colName As String, ByVal value As Object)
            SetData(row, Cols.IndexOf(colName), value)
        End Sub

        Public Function GetDataDisplay(ByVal row As Integer, ByVal col As Integer) As String
            Dim v As Object = GetData(row, col), f As String = Cols(col).Format
            If TypeOf v Is IFormattable AndAlso Not String.IsNullOrEmpty(f) Then Return DirectCast(v, IFormattable).ToString(f, Nothing)
            Return Convert.ToString(v)
        End Function

        Private Shared Function TryCoerce(ByVal value As Object, ByVal t As Type, ByRef result As Object) As Boolean
            result = value
            If t Is Nothing OrElse value Is Nothing OrElse TypeOf value Is DBNull OrElse t.IsInstanceOfType(value) Then Return True
            If TypeOf value Is String AndAlso CStr(value).Trim() = "" Then result = Nothing : Return True
            Try
                result = Convert.ChangeType(value, t, Globalization.CultureInfo.CurrentCulture)
                Return True
            Catch ex As Exception
                result = value
                Return False
            End Try
        End Function

        ''' <summary>Empties every cell (captions too) and drops row styles; rows and columns stay.</summary>
        Public Sub Clear()
            For Each r As Row In Rows.List
                r.Data.Clear() : r.ClearStyle()
            Next
            If Rows.Fixed > 0 Then
                For Each c As Column In Cols.List
                    c.Caption = ""
                Next
            End If
            Invalidate()
        End Sub
#End Region

#Region "Layout"
        ''' <summary>Column layout from the designer: "count,fixed,...,Columns:0{Width:..;Caption:"..";Name:"..";...}&lt;tab&gt;1{...}".</summary>
        Public Property ColumnInfo As String
            Get
                Return _colInfo
            End Get
            Set(ByVal value As String)
                _colInfo = value
                Dim p As Integer = value.IndexOf("Columns:")
                Dim head() As String = value.Substring(0, p).Split(","c)
                Cols.Count = 0
                Cols.Fixed = CInt(head(1))
                Cols.Count = CInt(head(0))
                ForEachSetting(value.Substring(p + 8), Sub(name, key, v)
                                                           Dim c As Column = Cols(CInt(name))
                                                           Select Case key
                                                               Case "Width" : c.Width = CInt(v)
                                                               Case "Caption" : c.Caption = v
                                                               Case "Name" : c.Name = v
                                                               Case "Visible" : c.Visible = CBool(v)
                                                               Case "AllowEditing" : c.AllowEditing = CBool(v)
                                                               Case "DataType" : c.DataType = Type.GetType(v)
                                                               Case "Format" : c.Format = v
                                                               Case "TextAlign" : c.TextAlign = v
                                                               Case "TextAlignFixed" : c.TextAlignFixed = v
                                                           End Select
                                                       End Sub)
            End Set
        End Property

        ''' <summary>Walks the designer's "Name{Key:Value;Key:"Value";}&lt;tab&gt;..." lists (styles, column layout).</summary>
        Friend Shared Sub ForEachSetting(ByVal text As String, ByVal setting As Action(Of String, String, String))
            For Each part As String In text.Split(ControlChars.Tab)
                Dim b As Integer = part.IndexOf("{"c)
                If b <= 0 Then Continue For
                For Each kv As String In part.Substring(b + 1).TrimEnd("}"c).Split(";"c)
                    Dim k As Integer = kv.IndexOf(":"c)
                    If k > 0 Then setting(part.Substring(0, b).Trim(), kv.Substring(0, k).Trim(), kv.Substring(k + 1).Trim().Trim(""""c))
                Next
            Next
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
            _init = True
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            _init = False : Changed()
        End Sub

        ''' <summary>Called after rows or columns change: keeps the cursor on a real cell and the scroll bars right.</summary>
        Friend Sub Changed()
            If _editor IsNot Nothing AndAlso (_editRow >= Rows.Count OrElse _editCol >= Cols.Count) Then FinishEdit(True)
            If _row >= Rows.Count Then _row = Rows.Count - 1
            If _row < Rows.Fixed Then _row = If(Rows.Count > Rows.Fixed, Rows.Fixed, -1)
            If _col >= Cols.Count Then _col = Cols.Count - 1
            If _col < Cols.Fixed Then _col = If(Cols.Count > Cols.Fixed, Cols.Fixed, -1)
            _dirty = True
            If Not _init Then Invalidate()
        End Sub

        Private ReadOnly Property RowH As Integer
            Get
                Return Rows.DefaultSize
            End Get
        End Property
        Private ReadOnly Property FixedRowCount As Integer
            Get
                Return Math.Min(Rows.Fixed, Rows.Count)
            End Get
        End Property
        Private ReadOnly Property FixedWidth As Integer
            Get
                Return If(Cols.Fixed > 0 AndAlso Cols.Count > 0, Cols(Math.Min(Cols.Fixed, Cols.Count) - 1).Right, 0)
            End Get
        End Property
        Private ReadOnly Property ViewW As Integer
            Get
                Return ClientSize.Width - If(vbar.Visible, vbar.Width, 0)
            End Get
        End Property
        Private ReadOnly Property ViewH As Integer
            Get
                Return ClientSize.Height - If(hbar.Visible, hbar.Height, 0)
            End Get
        End Property
        Private ReadOnly Property FitRows As Integer
            Get
                Return Math.Max(1, (ViewH - FixedRowCount * RowH) \ RowH)
            End Get
        End Property

        ''' <summary>Scrollable rows not hidden under a collapsed node; also works out each row's tree depth.</summary>
        Private Function ShownRows() As List(Of Integer)
            Dim res As New List(Of Integer), hide As Integer = -1, lvl As Integer = -1
            For r As Integer = Rows.Fixed To Rows.Count - 1
                Dim rw As Row = Rows(r)
                If rw.IsNode Then
                    If hide >= 0 AndAlso rw.Level <= hide Then hide = -1
                    lvl = rw.Level : rw.Depth = lvl
                Else
                    rw.Depth = lvl + 1
                End If
                If hide < 0 Then res.Add(r)
                If rw.IsNode AndAlso rw.Collapsed AndAlso hide < 0 Then hide = rw.Level
            Next
            Return res
        End Function

        Private Function VisibleCols() As List(Of Integer)
            Dim res As New List(Of Integer)
            For c As Integer = 0 To Cols.Count - 1
                If Cols(c).Visible Then res.Add(c)
            Next
            Return res
        End Function

        Private Function ColX(ByVal c As Integer) As Integer
            Return Cols(c).Left - If(c >= Cols.Fixed, _left, 0)
        End Function
        Private Function ColW(ByVal c As Integer) As Integer
            Dim vc As List(Of Integer) = VisibleCols()
            If ExtendLastCol AndAlso vc.Count > 0 AndAlso vc(vc.Count - 1) = c Then Return Math.Max(Cols(c).Width, ViewW - ColX(c))
            Return Cols(c).Width
        End Function
        Private Function RowY(ByVal r As Integer) As Integer
            If r < 0 Then Return -1
            If r < Rows.Fixed Then Return r * RowH
            Dim i As Integer = ShownRows().IndexOf(r)
            If i < _top Then Return -1
            Return (FixedRowCount + i - _top) * RowH
        End Function

        Private Sub UpdateScroll()
            _dirty = False
            Dim n As Integer = ShownRows().Count, total As Integer = 0
            For Each c As Integer In VisibleCols()
                total += Cols(c).Width
            Next
            vbar.Visible = n > FitRows
            hbar.Visible = total > ViewW
            vbar.Visible = n > FitRows
            _top = Math.Max(0, Math.Min(_top, n - FitRows))
            _left = If(hbar.Visible, Math.Max(0, Math.Min(_left, total - ViewW)), 0)
            vbar.Maximum = Math.Max(0, n - 1) : vbar.LargeChange = FitRows : vbar.Value = Math.Min(_top, vbar.Maximum)
            hbar.Maximum = Math.Max(0, total - FixedWidth) : hbar.LargeChange = Math.Max(1, ViewW - FixedWidth) : hbar.Value = Math.Min(_left, hbar.Maximum)
        End Sub

        Private Sub ScrollTo(ByVal top As Integer, ByVal left As Integer)
            If top = _top AndAlso left = _left Then Return
            FinishEdit(False)
            _top = top : _left = left
            UpdateScroll() : Invalidate()
        End Sub

        Private Sub EnsureVisible(ByVal r As Integer, ByVal c As Integer)
            If _dirty Then UpdateScroll()
            Dim top As Integer = _top, left As Integer = _left
            Dim i As Integer = ShownRows().IndexOf(r)
            If i >= 0 AndAlso i < top Then top = i
            If i >= top + FitRows Then top = i - FitRows + 1
            If c >= Cols.Fixed AndAlso c < Cols.Count Then
                Dim x As Integer = Cols(c).Left - FixedWidth, w As Integer = ViewW - FixedWidth
                If x < left Then left = x
                If x + Cols(c).Width > left + w Then left = Math.Min(x, x + Cols(c).Width - w)
            End If
            ScrollTo(top, left)
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            UpdateScroll()
        End Sub
        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            Changed()
        End Sub

        Public Function GetCellRect(ByVal row As Integer, ByVal col As Integer, Optional ByVal show As Boolean = True) As Rectangle
            If show Then EnsureVisible(row, col)
            Dim y As Integer = RowY(row)
            If y < 0 OrElse Not Cols(col).Visible Then Return Rectangle.Empty
            Return New Rectangle(ColX(col), y, ColW(col), RowH)
        End Function

        ''' <summary>Widens each visible column to its longest text, plus extra pixels.</summary>
        Public Sub AutoSizeCols(Optional ByVal extraSpace As Integer = 0)
            For c As Integer = 0 To Cols.Count - 1
                Dim w As Integer = 0
                For r As Integer = 0 To Rows.Count - 1
                    w = Math.Max(w, TextRenderer.MeasureText(GetDataDisplay(r, c), Font).Width)
                Next
                Cols(c).Width = w + 4 + extraSpace
            Next
        End Sub
#End Region

#Region "Cursor"
        Public Property Row As Integer
            Get
                Return _row
            End Get
            Set(ByVal value As Integer)
                [Select](value, _col)
            End Set
        End Property
        Public Property Col As Integer
            Get
                Return _col
            End Get
            Set(ByVal value As Integer)
                [Select](_row, value)
            End Set
        End Property
        Public Overloads Sub [Select](ByVal row As Integer, ByVal col As Integer)
            FinishEdit(False)
            _row = row : _col = col
            If row >= 0 Then EnsureVisible(row, col)
            Invalidate()
        End Sub

        Private Sub MoveRow(ByVal delta As Integer)
            Dim shown As List(Of Integer) = ShownRows()
            If shown.Count = 0 Then Return
            Dim i As Integer = Math.Max(0, Math.Min(shown.Count - 1, shown.IndexOf(_row) + delta))
            [Select](shown(i), _col)
        End Sub

        Private Sub MoveCol(ByVal delta As Integer)
            Dim vc As List(Of Integer) = VisibleCols().FindAll(Function(c) c >= Cols.Fixed)
            If vc.Count = 0 Then Return
            Dim i As Integer = Math.Max(0, Math.Min(vc.Count - 1, vc.IndexOf(_col) + delta))
            [Select](_row, vc(i))
        End Sub

        Private Sub DoKeyAction(ByVal action As KeyActionEnum)
            Select Case action
                Case KeyActionEnum.MoveDown
                    MoveRow(1)
                Case KeyActionEnum.MoveAcross, KeyActionEnum.MoveAcrossOut
                    ' Next visible column that can be edited (any visible one on a read-only grid),
                    ' then the next row's first; past the last cell MoveAcrossOut leaves the grid.
                    Dim vc As List(Of Integer) = VisibleCols().FindAll(Function(c) c >= Cols.Fixed AndAlso (Not AllowEditing OrElse Cols(c).AllowEditing))
                    Dim nxt As Integer = vc.FindIndex(Function(c) c > _col)
                    Dim shown As List(Of Integer) = ShownRows(), i As Integer = shown.IndexOf(_row)
                    If vc.Count = 0 Then Return
                    If nxt >= 0 Then
                        [Select](_row, vc(nxt))
                    ElseIf i >= 0 AndAlso i < shown.Count - 1 Then
                        [Select](shown(i + 1), vc(0))
                    ElseIf action = KeyActionEnum.MoveAcrossOut AndAlso FindForm() IsNot Nothing Then
                        FindForm().SelectNextControl(Me, True, True, True, True)
                    End If
            End Select
        End Sub

        Private Function HitTest(ByVal p As Point, ByRef r As Integer, ByRef c As Integer) As Boolean
            r = -1 : c = -1
            If p.X >= ViewW OrElse p.Y >= ViewH Then Return False
            Dim i As Integer = p.Y \ RowH
            If i < FixedRowCount Then
                r = i
            Else
                Dim shown As List(Of Integer) = ShownRows()
                i = i - FixedRowCount + _top
                If i < shown.Count Then r = shown(i)
            End If
            For Each k As Integer In VisibleCols()
                If p.X >= ColX(k) AndAlso p.X < ColX(k) + ColW(k) AndAlso (k < Cols.Fixed OrElse p.X >= FixedWidth) Then c = k
            Next
            Return r >= 0 AndAlso c >= 0
        End Function
#End Region

#Region "Mouse and keyboard"
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Focus()
            FinishEdit(False)
            Dim r, c As Integer
            If HitTest(e.Location, r, c) AndAlso r >= Rows.Fixed Then
                Dim rw As Row = Rows(r)
                If rw.IsNode AndAlso c = Tree.Column AndAlso e.X < ColX(c) + rw.Depth * Indent + Indent Then
                    rw.Collapsed = Not rw.Collapsed
                    Changed()
                End If
                [Select](r, If(c < Cols.Fixed, _col, c))
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            Dim r, c As Integer
            If HitTest(PointToClient(MousePosition), r, c) AndAlso r >= Rows.Fixed Then StartEditing()
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            Dim n As Integer = ShownRows().Count
            ScrollTo(Math.Max(0, Math.Min(_top - Math.Sign(e.Delta) * 3, n - FitRows)), _left)
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e) : Invalidate()
        End Sub
        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            MyBase.OnLostFocus(e) : Invalidate()
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Enter, Keys.Escape, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End
                    Return True
                Case Keys.Tab
                    Return KeyActionTab <> KeyActionEnum.None AndAlso (keyData And Keys.Control) = 0
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        ''' <summary>Typed characters are the grid's (editing, AutoSearch), not the form's mnemonics.</summary>
        Protected Overrides Function IsInputChar(ByVal charCode As Char) As Boolean
            Return True
        End Function

        ''' <summary>The KeyDown event comes first; keys its handlers leave unhandled move the cursor.
        ''' Enter's action waits for KeyPress, so KeyPress handlers still see the row Enter was pressed on.</summary>
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            _enterDone = e.KeyCode = Keys.Enter AndAlso e.Handled
            If e.Handled Then Return
            Select Case e.KeyCode
                Case Keys.Up : MoveRow(-1)
                Case Keys.Down : MoveRow(1)
                Case Keys.PageUp : MoveRow(-FitRows)
                Case Keys.PageDown : MoveRow(FitRows)
                Case Keys.Home : MoveRow(-Rows.Count)
                Case Keys.End : MoveRow(Rows.Count)
                Case Keys.Left : MoveCol(-1)
                Case Keys.Right : MoveCol(1)
                Case Keys.Tab : DoKeyAction(KeyActionTab)
                Case Keys.F2 : StartEditing()
                Case Else : Return
            End Select
            e.Handled = True
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If _editor IsNot Nothing Then e.Handled = True : Return
            MyBase.OnKeyPress(e)
            If e.Handled Then Return
            If e.KeyChar = ControlChars.Cr Then
                If Not _enterDone Then DoKeyAction(KeyActionEnter)
                _enterDone = False
            ElseIf Not Char.IsControl(e.KeyChar) Then
                If StartEditing() Then
                    _editor.Text = e.KeyChar
                    If TypeOf _editor Is TextBox Then DirectCast(_editor, TextBox).SelectionStart = 1
                    If TypeOf _editor Is ComboBox Then DirectCast(_editor, ComboBox).SelectionStart = 1
                ElseIf AutoSearch <> AutoSearchEnum.None AndAlso _col >= 0 Then
                    FindText(e.KeyChar)
                End If
            End If
        End Sub

        ''' <summary>AutoSearch: keys typed within a second build a prefix; the cursor goes to the next row starting with it.</summary>
        Private Sub FindText(ByVal ch As Char)
            _search = If((DateTime.Now - _searchTime).TotalSeconds < 1, _search, "") & ch
            _searchTime = DateTime.Now
            Dim shown As List(Of Integer) = ShownRows()
            Dim start As Integer = If(AutoSearch = AutoSearchEnum.FromCursor, Math.Max(0, shown.IndexOf(_row)), 0)
            For k As Integer = 0 To shown.Count - 1
                Dim r As Integer = shown((start + k) Mod shown.Count)
                If GetDataDisplay(r, _col).StartsWith(_search, StringComparison.CurrentCultureIgnoreCase) Then [Select](r, _col) : Return
            Next
        End Sub
#End Region

#Region "Editing"
        Private Class EditBox
            Inherits TextBox
            Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
                Select Case keyData And Keys.KeyCode
                    Case Keys.Enter, Keys.Tab, Keys.Escape, Keys.Up, Keys.Down
                        Return True
                End Select
                Return MyBase.IsInputKey(keyData)
            End Function
        End Class

        ''' <summary>The control editing the current cell: a column's Editor, else a TextBox; Nothing when not editing.</summary>
        Public ReadOnly Property Editor As Control
            Get
                Return _editor
            End Get
        End Property

        Public Function StartEditing() As Boolean
            Return StartEditing(_row, _col)
        End Function
        Public Function StartEditing(ByVal row As Integer, ByVal col As Integer) As Boolean
            If _editor IsNot Nothing Then Return True
            If Not AllowEditing OrElse row < Rows.Fixed OrElse row >= Rows.Count OrElse col < Cols.Fixed OrElse col >= Cols.Count Then Return False
            If Not Cols(col).AllowEditing OrElse Rows(row).IsNode Then Return False
            If row <> _row OrElse col <> _col Then [Select](row, col)
            Dim ed As Control = If(Cols(col).Editor, _box)
            If ed IsNot _box Then
                ed.Parent = Me
                AddHandler ed.KeyDown, AddressOf EditorKeyDown
                AddHandler ed.Leave, AddressOf EditorLeave
            End If
            Dim rc As Rectangle = GetCellRect(row, col, True)
            ed.Bounds = New Rectangle(rc.X + 1, rc.Y + 1, rc.Width - 1, rc.Height - 1)
            Dim v As Object = GetData(row, col)
            ed.Text = If(TypeOf v Is Date, GetDataDisplay(row, col), Convert.ToString(v))
            _editor = ed : _editRow = row : _editCol = col
            ed.Visible = True
            ed.BringToFront()
            ed.Focus()
            If ed Is _box Then _box.SelectAll()
            Return True
        End Function

        ''' <summary>Tab in a column's own editor (a dialog key, so it never reaches KeyDown) ends the edit like Tab in the TextBox.</summary>
        Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
            If _editor IsNot Nothing AndAlso _editor IsNot _box AndAlso keyData = Keys.Tab AndAlso KeyActionTab <> KeyActionEnum.None Then
                FinishEdit(False, KeyActionTab)
                Return True
            End If
            Return MyBase.ProcessDialogKey(keyData)
        End Function

        Private Sub EditorKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If sender IsNot _editor OrElse e.Alt OrElse e.Control Then Return
            Dim own As Boolean = sender Is _box
            Select Case e.KeyCode
                Case Keys.Escape : FinishEdit(True)
                Case Keys.Enter : FinishEdit(False, KeyActionEnter)
                Case Keys.Tab : If own Then FinishEdit(False, KeyActionTab) Else Return
                Case Keys.Up, Keys.Down
                    If Not own Then Return
                    If FinishEdit(False) Then MoveRow(If(e.KeyCode = Keys.Up, -1, 1))
                Case Else : Return
            End Select
            e.Handled = True : e.SuppressKeyPress = True
        End Sub

        ''' <summary>Focus left the editor for another control: the edit is kept once the editor's own
        ''' Validating/Validated handlers have run (they follow Leave).</summary>
        Private Sub EditorLeave(ByVal sender As Object, ByVal e As EventArgs)
            If sender Is _editor AndAlso IsHandleCreated Then BeginInvoke(New MethodInvoker(Sub() If sender Is _editor AndAlso Not _editor.ContainsFocus Then FinishEdit(False, KeyActionEnum.None, True)))
        End Sub

        ''' <summary>Ends editing. A kept value goes into the cell (converted to the column's type; text that does not
        ''' convert keeps the editor open when a key ended the edit, else is dropped), AfterEdit is raised, and then
        ''' the key's action moves the cursor unless the handler cancelled or moved it itself.</summary>
        Private Function FinishEdit(ByVal cancel As Boolean, Optional ByVal action As KeyActionEnum = KeyActionEnum.None, Optional ByVal leaving As Boolean = False) As Boolean
            Dim ed As Control = _editor
            If ed Is Nothing Then Return True
            Dim r As Integer = _editRow, c As Integer = _editCol, v As Object = Nothing
            If Not cancel AndAlso Not TryCoerce(ed.Text, Cols(c).DataType, v) Then
                If action <> KeyActionEnum.None Then Beep() : Return False
                cancel = True
            End If
            _editor = Nothing
            If ed IsNot _box Then
                RemoveHandler ed.KeyDown, AddressOf EditorKeyDown
                RemoveHandler ed.Leave, AddressOf EditorLeave
            End If
            If Not leaving Then Focus()
            ed.Visible = False
            If Not cancel Then
                ' The edited value goes into the grid's own cell only; it is not written back to a
                ' bound DataTable or DataView. The library's grid pushes edits made in a bound
                ' grid back to its data source.
                Rows(r).Data(Cols(c)) = v
                Dim ev As New RowColEventArgs(r, c)
                RaiseEvent AfterEdit(Me, ev)
                If Not ev.Cancel AndAlso _row = r AndAlso _col = c Then DoKeyAction(action)
            End If
            Invalidate()
            Return True
        End Function
#End Region

#Region "Painting"
        ''' <summary>Back colour of a named style (or defBack); fore gets its fore colour, else defFore with defBack.</summary>
        Private Function StyleOf(ByVal name As String, ByVal defBack As Color, ByVal defFore As Color, ByRef fore As Color) As Color
            Dim st As CellStyle = If(Styles, New CellStyleCollection(""))(name)
            Dim back As Color = If(st.BackColor.IsEmpty OrElse st.BackColor.A = 0, defBack, st.BackColor)
            fore = If(Not st.ForeColor.IsEmpty, st.ForeColor, If(back = defBack, defFore, ForeColor))
            Return back
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            If _dirty Then UpdateScroll()
            Dim g As Graphics = e.Graphics, h As Integer = RowH
            g.Clear(BackColor)
            Dim y As Integer = 0, list As New List(Of Integer)
            For r As Integer = 0 To FixedRowCount - 1
                list.Add(r)
            Next
            Dim shown As List(Of Integer) = ShownRows()
            For i As Integer = _top To shown.Count - 1
                list.Add(shown(i))
            Next
            Dim vc As List(Of Integer) = VisibleCols()
            g.SetClip(New Rectangle(0, 0, ViewW, ViewH))
            For Each r As Integer In list
                If y > ViewH Then Exit For
                For Each c As Integer In vc
                    If c >= Cols.Fixed AndAlso ColX(c) + ColW(c) <= FixedWidth Then Continue For
                    DrawCell(g, r, c, New Rectangle(ColX(c), y, ColW(c), h))
                Next
                y += h
            Next
            g.ResetClip()
            If BorderStyle <> Util.BaseControls.BorderStyleEnum.None Then ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
        End Sub

        Private Sub DrawCell(ByVal g As Graphics, ByVal r As Integer, ByVal c As Integer, ByVal rc As Rectangle)
            Dim rw As Row = Rows(r), fore As Color = ForeColor, back As Color = BackColor, fnt As Font = Font
            Dim fixd As Boolean = r < Rows.Fixed OrElse c < Cols.Fixed
            If fixd Then
                back = StyleOf("Fixed", SystemColors.Control, SystemColors.ControlText, fore)
            ElseIf r = _row AndAlso (SelectionMode = SelectionModeEnum.Row OrElse c = _col) Then
                back = StyleOf(If(SelectionMode = SelectionModeEnum.Row, "Highlight", "Focus"), SystemColors.Highlight, SystemColors.HighlightText, fore)
            ElseIf rw.IsNode Then
                back = StyleOf(rw.NodeStyle, SystemColors.ControlDark, Color.White, fore)
            Else
                back = StyleOf("Normal", BackColor, ForeColor, fore)
            End If
            If rw.Style IsNot Nothing AndAlso Not fixd Then
                If Not rw.Style.BackColor.IsEmpty AndAlso r <> _row Then back = rw.Style.BackColor
                If rw.Style.Font IsNot Nothing Then fnt = rw.Style.Font
            End If
            If fixd AndAlso Styles IsNot Nothing AndAlso Styles("Fixed").Font IsNot Nothing Then fnt = Styles("Fixed").Font
            Using b As New SolidBrush(back)
                g.FillRectangle(b, rc)
            End Using
            g.DrawLine(SystemPens.ControlDark, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
            g.DrawLine(SystemPens.ControlDark, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
            Dim text As String = GetDataDisplay(r, c), tr As Rectangle = Rectangle.Inflate(rc, -2, 0)
            If c = Tree.Column AndAlso r >= Rows.Fixed Then
                tr.X += rw.Depth * Indent : tr.Width -= rw.Depth * Indent
                If rw.IsNode AndAlso (Tree.Style And TreeStyleFlags.Symbols) <> 0 Then
                    Dim bx As New Rectangle(tr.X + 1, rc.Y + (rc.Height - 9) \ 2, 8, 8)
                    Using p As New Pen(fore)
                        g.DrawRectangle(p, bx)
                        g.DrawLine(p, bx.X + 2, bx.Y + 4, bx.X + 6, bx.Y + 4)
                        If rw.Collapsed Then g.DrawLine(p, bx.X + 4, bx.Y + 2, bx.X + 4, bx.Y + 6)
                    End Using
                End If
                tr.X += Indent : tr.Width -= Indent
            End If
            Dim v As Object = If(fixd, Nothing, GetData(r, c))
            Dim right As Boolean = If(fixd, Cols(c).TextAlignFixed, Cols(c).TextAlign).StartsWith("Right") OrElse (Cols(c).TextAlign = "" AndAlso v IsNot Nothing AndAlso Not TypeOf v Is String AndAlso IsNumeric(v))
            TextRenderer.DrawText(g, text, fnt, tr, fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.NoPrefix Or TextFormatFlags.EndEllipsis Or If(right, TextFormatFlags.Right, TextFormatFlags.Left))
        End Sub
#End Region

#Region "Subtotals"
        Public Sub Subtotal(ByVal aggType As AggregateEnum)
            Subtotal(aggType, 0, -1, -1, "")
        End Sub

        ''' <summary>Clear removes the node rows. Otherwise each run of data rows with the same value in groupOn (all
        ''' data rows when groupOn is -1) gets a node row of the given level above it, captioned String.Format(caption,
        ''' value) in the tree column; Sum puts the run's total of column totalOn into it. A node row already heading
        ''' the run at that level is reused, so successive calls can total several columns.</summary>
        Public Sub Subtotal(ByVal aggType As AggregateEnum, ByVal level As Integer, ByVal groupOn As Integer, ByVal totalOn As Integer, ByVal caption As String)
            FinishEdit(True)
            If aggType = AggregateEnum.Clear Then
                Rows.List.RemoveAll(Function(x) x.IsNode)
                Changed()
                Return
            End If
            Dim r As Integer = Rows.Fixed
            While r < Rows.Count
                If Rows(r).IsNode Then r += 1 : Continue While
                Dim key As String = If(groupOn < 0, "", Convert.ToString(GetData(r, groupOn)))
                Dim last As Integer = r, n As Integer = r + 1
                While n < Rows.Count
                    If Rows(n).IsNode Then
                        If Rows(n).Level <= level Then Exit While
                    ElseIf groupOn >= 0 AndAlso Convert.ToString(GetData(n, groupOn)) <> key Then
                        Exit While
                    Else
                        last = n
                    End If
                    n += 1
                End While
                Dim node As Integer = -1, p As Integer = r
                For k As Integer = r - 1 To Rows.Fixed Step -1
                    If Not Rows(k).IsNode Then Exit For
                    If Rows(k).Level = level Then node = k : Exit For
                    If Rows(k).Level > level Then p = k
                Next
                If node < 0 Then
                    Dim nr As New Row() With {.IsNode = True, .Level = level, .NodeStyle = If(groupOn < 0, "GrandTotal", "Subtotal" & level)}
                    Rows.List.Insert(p, nr)
                    node = p : last += 1
                    Dim cc As Integer = If(Tree.Column >= 0, Tree.Column, Math.Max(groupOn, 0))
                    If cc < Cols.Count Then nr.Data(Cols(cc)) = String.Format(caption, key)
                End If
                If aggType = AggregateEnum.Sum AndAlso totalOn >= 0 AndAlso totalOn < Cols.Count Then
                    Dim sum As Decimal = 0
                    For k As Integer = node + 1 To last
                        Dim v As Object = GetData(k, totalOn), d As Object = Nothing
                        If Not Rows(k).IsNode AndAlso v IsNot Nothing AndAlso TryCoerce(v, GetType(Decimal), d) AndAlso d IsNot Nothing Then sum += CDec(d)
                    Next
                    Dim sv As Object = Nothing
                    Rows(node).Data(Cols(totalOn)) = If(TryCoerce(sum, Cols(totalOn).DataType, sv), sv, sum)
                End If
                r = last + 1
            End While
            Changed()
        End Sub
#End Region

#Region "Data binding and Excel files"
        ''' <summary>Shows a DataTable or DataView: with AutoGenerateColumns one column per table column (after the
        ''' fixed ones), else the grid's columns take the table columns of the same name. Follows the view's changes,
        ''' keeping the cursor row where it still exists.</summary>
        Public Property DataSource As Object
            Get
                Return _source
            End Get
            Set(ByVal value As Object)
                Dim same As Boolean = value Is _source
                If _view IsNot Nothing Then RemoveHandler _view.ListChanged, AddressOf ViewChanged
                _source = value
                ' Only a DataTable or DataView is shown; any other value is stored in DataSource
                ' but leaves the grid's rows untouched. The library binds any list source through
                ' the form's binding context.
                _view = If(TypeOf value Is DataTable, DirectCast(value, DataTable).DefaultView, TryCast(value, DataView))
                If _view Is Nothing Then Return
                AddHandler _view.ListChanged, AddressOf ViewChanged
                If AutoGenerateColumns AndAlso Not same Then
                    Cols.Count = Cols.Fixed
                    For Each dc As DataColumn In _view.Table.Columns
                        Dim c As Column = Cols.Add()
                        c.Name = dc.ColumnName : c.Caption = dc.Caption : c.DataType = dc.DataType
                    Next
                End If
                ViewChanged(Nothing, Nothing)
            End Set
        End Property

        Private Sub ViewChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
            FinishEdit(True)
            Dim keep As Integer = _row
            Rows.Count = Rows.Fixed
            Rows.Count = Rows.Fixed + _view.Count
            If keep >= Rows.Fixed AndAlso keep < Rows.Count Then _row = keep
            For i As Integer = 0 To _view.Count - 1
                For Each c As Column In Cols.List
                    If c.Name <> "" AndAlso _view.Table.Columns.Contains(c.Name) Then Rows(Rows.Fixed + i).Data(c) = _view(i)(c.Name)
                Next
            Next
            Invalidate()
        End Sub

        ''' <summary>Writes the cells (the scrollable ones, or all with IncludeFixedCells) to one sheet of an .xls file.</summary>
        Public Sub SaveExcel(ByVal fileName As String, ByVal sheetName As String, Optional ByVal flags As FileFlags = FileFlags.None)
            Dim all As Boolean = (flags And FileFlags.IncludeFixedCells) <> 0
            Dim r0 As Integer = If(all, 0, Rows.Fixed), c0 As Integer = If(all, 0, Cols.Fixed)
            Dim wb As New NPOI.HSSF.UserModel.HSSFWorkbook()
            Dim sh As NPOI.SS.UserModel.ISheet = wb.CreateSheet(sheetName)
            Dim dates As NPOI.SS.UserModel.ICellStyle = wb.CreateCellStyle()
            dates.DataFormat = wb.CreateDataFormat().GetFormat("dd-mm-yyyy")
            For r As Integer = r0 To Rows.Count - 1
                Dim xr As NPOI.SS.UserModel.IRow = sh.CreateRow(r - r0)
                For c As Integer = c0 To Cols.Count - 1
                    Dim v As Object = GetData(r, c)
                    If v Is Nothing OrElse TypeOf v Is DBNull Then Continue For
                    Dim cell As NPOI.SS.UserModel.ICell = xr.CreateCell(c - c0)
                    Dim tc As TypeCode = Type.GetTypeCode(v.GetType())
                    If tc = TypeCode.DateTime Then
                        cell.SetCellValue(CDate(v)) : cell.CellStyle = dates
                    ElseIf tc = TypeCode.Boolean Then
                        cell.SetCellValue(CBool(v))
                    ElseIf tc >= TypeCode.SByte AndAlso tc <= TypeCode.Decimal Then
                        cell.SetCellValue(Convert.ToDouble(v))
                    Else
                        cell.SetCellValue(Convert.ToString(v))
                    End If
                Next
            Next
            Using fs As New IO.FileStream(fileName, IO.FileMode.Create, IO.FileAccess.Write)
                wb.Write(fs)
            End Using
        End Sub

        ''' <summary>Reads a sheet (by name, else the first) into the grid, which takes the sheet's size.</summary>
        Public Sub LoadExcel(ByVal fileName As String, ByVal sheetName As String, Optional ByVal flags As FileFlags = FileFlags.None)
            Dim wb As NPOI.SS.UserModel.IWorkbook
            Using fs As New IO.FileStream(fileName, IO.FileMode.Open, IO.FileAccess.Read)
                wb = NPOI.SS.UserModel.WorkbookFactory.Create(fs)
            End Using
            Dim sh As NPOI.SS.UserModel.ISheet = If(wb.GetSheet(sheetName), wb.GetSheetAt(0))
            Dim all As Boolean = (flags And FileFlags.IncludeFixedCells) <> 0
            Dim r0 As Integer = If(all, 0, Rows.Fixed), c0 As Integer = If(all, 0, Cols.Fixed), nc As Integer = 0
            For r As Integer = 0 To sh.LastRowNum
                If sh.GetRow(r) IsNot Nothing Then nc = Math.Max(nc, CInt(sh.GetRow(r).LastCellNum))
            Next
            Rows.Count = r0 : Rows.Count = r0 + If(sh.PhysicalNumberOfRows = 0, 0, sh.LastRowNum + 1)
            If Cols.Count < c0 + nc Then Cols.Count = c0 + nc
            For r As Integer = 0 To Rows.Count - r0 - 1
                Dim xr As NPOI.SS.UserModel.IRow = sh.GetRow(r)
                If xr Is Nothing Then Continue For
                For Each cell As NPOI.SS.UserModel.ICell In xr.Cells
                    Dim v As Object = Nothing
                    Select Case cell.CellType
                        Case NPOI.SS.UserModel.CellType.Numeric
                            v = If(NPOI.SS.UserModel.DateUtil.IsCellDateFormatted(cell), CObj(cell.DateCellValue), cell.NumericCellValue)
                        Case NPOI.SS.UserModel.CellType.String : v = cell.StringCellValue
                        Case NPOI.SS.UserModel.CellType.Boolean : v = cell.BooleanCellValue
                    End Select
                    SetData(r0 + r, c0 + cell.ColumnIndex, v)
                Next
            Next
        End Sub
#End Region
    End Class
End Namespace
