Partial Friend Class MultiColumnDropDown
    Implements System.ComponentModel.ISupportInitialize

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private WithEvents _flex As C1.Win.C1FlexGrid.C1FlexGrid
    Private _row, _col As Integer
    Private _ctl As C1.Win.C1FlexGrid.C1FlexGrid
    Friend Sub New(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal row As Integer, ByVal col As Integer, ByVal choices As String(), ByVal maxRows As Integer)
        _ctl = grid
        _row = row
        _col = col
        _flex = New C1.Win.C1FlexGrid.C1FlexGrid()
        BeginInit()
        ' dock flex to drop-down
        _flex.Dock = DockStyle.Fill
        _flex.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        _flex.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        _flex.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        _flex.AllowEditing = False

        _flex.AutoSearch = C1.Win.C1FlexGrid.AutoSearchEnum.FromCursor

        _flex.Rows.Count = choices.Length
        _flex.Cols.Fixed = 0
        _flex.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveDown

        _flex.TabIndex = 0

        _flex.Font = grid.Font
        ' Sharing the host grid's styles makes the list look like the grid.
        _flex.Styles = grid.Styles

        EndInit()

        Dim r, c As Integer
        For r = 0 To choices.Length - 1
            Dim item As String = choices(r)

            Dim parts() As String = item.Split("|"c)
            ' The column count follows each entry's field count, so entries should share one
            ' count. Accept reads three fields, so each needs at least three.
            _flex.Cols.Count = parts.Length
            For c = 0 To parts.Length - 1
                _flex.SetData(r, c, parts(c))
            Next
        Next

        ' Row -1 means no entry is chosen, and Accept then writes nothing.
        _flex.Row = -1

        Dim current As String = grid.GetDataDisplay(row, col)
        Dim i As Integer
        For i = 1 To _flex.Rows.Count - 1
            If (_flex.GetDataDisplay(i, 0)) = current Then
                _flex.Row = i
            End If
        Next

        ' display the control
        Controls.Add(_flex)

        ' make sure the new form doesn't show on the taskbar nor border
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        ' Manual placement is needed, or Location would be ignored.
        StartPosition = System.Windows.Forms.FormStartPosition.Manual

        ' place the new form right below the cell
        Dim rc As Rectangle = grid.GetCellRect(row, col, True)
        ' A top-level form's Location is in screen coordinates, so the cell rectangle is
        ' converted first.
        rc = grid.RectangleToScreen(rc)
        Location = New Point(rc.Left, rc.Bottom)

        ' adjust width and height of drop-down to default size
        ' so most of the items will show up without needing to scroll
        _flex.AutoSizeCols(4)
        Dim nRows As Integer = Math.Min(maxRows, _flex.Rows.Count)
        Dim cCols As Integer = _flex.Cols.Count
        Dim cx As Integer = _flex.Cols(cCols - 1).Right + 2
        ' With 10 entries, maxRows 6 and a row height of 17, the height is 6 * 17 + 2 = 104,
        ' and a scrollbar width is added to the width because 6 < 10.
        Dim cy As Integer = nRows * _flex.Rows.DefaultSize + 2
        If nRows < _flex.Rows.Count Then
            ClientSize = New Size(cx + SystemInformation.VerticalScrollBarWidth, cy)
        Else
            ClientSize = New Size(cx, cy)
        End If
    End Sub
    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        _flex.BeginInit()
    End Sub
    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        _flex.EndInit()
    End Sub

    ' whenever we deactivate, we close the drop-down
    Private Sub _flex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate, _flex.Click
        ' Deactivate is routed here too, so clicking away from the drop-down commits the
        ' highlighted entry rather than cancelling.
        Accept()
    End Sub

    ' trap certain keys that close the drop-down
    Private Sub _flex_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _flex.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
                ' if nothing is selected, move to the first element
                If Not _flex.Row > -1 And _flex.Rows.Count > 1 Then
                    _flex.Row = 0
                End If
            ' Tab is left to KeyActionTab, which moves down one entry.
            Case Keys.Tab
            Case Keys.Enter
                ' prevent annoying beep
                e.Handled = True
                Accept()
            Case Keys.Left
                e.Handled = True
                Accept()
            Case Keys.Right
                e.Handled = True
                Accept()
            Case Keys.Escape
                e.Handled = True
                ' Clearing the selection first makes any Accept raised while the form closes
                ' write nothing, so Escape leaves the cell unchanged.
                _flex.Row = -1
                Close()
        End Select
    End Sub
    Private Sub Accept()
        If _flex.Row > -1 Then
            ' Field 0 is the batch number, field 1 the rate, field 2 the stock quantity.
            _ctl.SetData(_row, _col, _flex.GetData(_flex.Row, 0))
            _ctl.SetData(_row, "tprice", _flex.GetData(_flex.Row, 1))
            _ctl.SetData(_row, "qty", _flex.GetData(_flex.Row, 2))
            _ctl.Select(_row, 5)
            _ctl.Focus()

        End If
        Close()
    End Sub
End Class
