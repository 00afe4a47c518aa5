Option Strict Off
Option Explicit On 
Imports C1.Win.C1FlexGrid
Imports System.ComponentModel
' Creates a multi-column DropDown for grid cells.

Friend Class MultiColumnDropDownlist
	Inherits System.Windows.Forms.Form
	Implements System.ComponentModel.ISupportInitialize

	Public Sub New()
		
		' This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	Dim _row, _col As Integer
	Dim _ctl As C1.Win.C1FlexGrid.C1FlexGrid

	' initializes the drop down list
	Friend Sub New(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal row As Integer, ByVal col As Integer, ByVal choices() As String, ByVal maxRows As Integer)
		_ctl = grid
		_row = row
		_col = col

		' create flex
		_flex = New C1.Win.C1FlexGrid.C1FlexGrid()
		' Property changes on the grid are batched between BeginInit and EndInit.
		BeginInit()
		' add controls to this form
		_flex.Dock = DockStyle.Fill
		_flex.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
		_flex.SelectionMode = SelectionModeEnum.Row
		_flex.FocusRect = FocusRectEnum.None
		_flex.AllowEditing = False
		_flex.AutoSearch = C1.Win.C1FlexGrid.AutoSearchEnum.FromCursor
		_flex.Rows.Count = choices.Length()
		_flex.Cols.Fixed = 0
		_flex.KeyActionTab = KeyActionEnum.MoveDown
		_flex.TabIndex = 0

		' assign style
		_flex.Font = grid.Font
		' Shares the host grid's styles so the list looks like the grid it drops from.
		_flex.Styles = grid.Styles
		EndInit()

		Dim r, c As Integer
		' create columns
		For r = 0 To choices.Length() - 1
			Dim choice As String = choices(r)
			' Each choice is split on '|' into columns, e.g. "10|Cash" gives two cells. All
			' choices should have the same number of parts because the column count is reset for
			' every row.
			Dim parts() As String = choice.Split("|"c)
			_flex.Cols.Count = parts.Length()
			For c = 0 To parts.Length() - 1
				_flex(r, c) = parts(c)
			Next
		Next

		' highlight current cell contents
		_flex.Row = -1
		Dim current As String = grid.GetDataDisplay(row, col)
		For r = 1 To _flex.Rows.Count - 1
			If _flex.GetDataDisplay(r, 0) = current Then
				_flex.Row = r
			End If
		Next

		' show dropdown
		Me.Controls.Add(_flex)
		Me.FormBorderStyle = FormBorderStyle.None
		' Manual start position is needed for Location to take effect.
		Me.StartPosition = FormStartPosition.Manual
		Dim rc As Rectangle = grid.GetCellRect(row, col, True)
		' Cell rectangle is in grid coordinates; converting to screen places the form directly
		' below the cell.
		rc = grid.RectangleToScreen(rc)
		Me.Location = New Point(rc.Left, rc.Bottom)
		_flex.AutoSizeCols(4)

		' adjust size (how many rows will we show?)
		Dim nr As Integer = Math.Min(maxRows, _flex.Rows.Count)
		Dim nc As Integer = _flex.Cols.Count
		Dim w As Integer = _flex.Cols(nc - 1).Right + 2
		Dim h As Integer = nr * _flex.Rows.DefaultSize + 2
		If nr < _flex.Rows.Count Then w += SystemInformation.VerticalScrollBarWidth
		Me.ClientSize = New Size(w, h)
	End Sub

	' begin/end initialization (all assignments are done in one shot
	' at the EndInit for better performance)
	Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
		_flex.BeginInit()
	End Sub
	Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
		_flex.EndInit()
	End Sub

	Private Sub _flex_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _flex.Click, Me.Deactivate
	End Sub

	Private Sub _flex_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _flex.KeyDown
		Select Case e.KeyCode
			Case Keys.Down
				' Down with nothing highlighted selects the first choice.
				If _flex.Row < 0 And _flex.Rows.Count > 1 Then
					_flex.Row = 0
				End If
			Case Keys.Tab
			' do nothing, this triggers col change
			Case Keys.Enter
				e.Handled = True
				Accept()
			Case Keys.Left
				e.Handled = True
				Accept()
			Case Keys.Right
				e.Handled = True
				Accept()
			' Escape closes without writing anything back.
			Case Keys.Escape
				e.Handled = True
				_flex.Row = -1
				Me.Close()
		End Select
	End Sub
	' accept selected item
	Private Sub Accept()
		' accept the selected item (leave empty if none)
		If _flex.Row > -1 Then
			' Only the first field of the picked choice is written to the cell the list dropped
			' from; with no selection nothing is written.
			_ctl(_row, _col) = _flex(_flex.Row, 0)
		End If

		' done with this one
		Me.Close()
	End Sub
End Class
