Option Explicit On
Public Class frmfinditem
    
    ''' <summary>
    ''' View over the table passed to ShowDialog; it stays Nothing until that call, and every filter
    ''' in update_grid is applied to it rather than to the table.
    ''' </summary>
    Protected dvitems As DataView

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Shows the items modally; the table needs a "groups" column for the filter, and its first two
    ''' columns get the captions. Returns when the form is closed.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByVal choices As DataTable, ByVal groups() As String)
        With flex_grd

            .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
            .FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
            .AllowEditing = False
            .AutoSearch = C1.Win.C1FlexGrid.AutoSearchEnum.FromCursor
            .TabIndex = 0
        End With
        dvitems = New DataView(choices)
        flex_grd.DataSource = dvitems
        flex_grd.Cols(0).Caption = "Item Name"
        flex_grd.Cols(1).Caption = "Group"
        flex_grd.AutoSizeCols()

        cmbgpname.Items.AddRange(groups)

        Application.DoEvents()
        flex_grd.Focus()

        Dim i As Integer, formWidth As Integer, formHeight As Integer

        flex_grd.AutoSizeCols(4)
        Dim maxRows As Integer = 25
        i = flex_grd.Cols.Count
        ' Width reaches the right edge of the last column plus 3 pixels, so if that edge is at 400
        ' the client area is 403 wide.
        formWidth = flex_grd.Cols(i - 1).Right + 3
        ' Room for 25 rows plus 30 pixels; with a default row height of 17 this gives 25 * 17 + 30
        ' = 455.
        formHeight = maxRows * flex_grd.Rows.DefaultSize + 30

        ' More rows than fit means a vertical scroll bar will take space, so its width is added to
        ' keep the columns visible.
        If maxRows < flex_grd.Rows.Count Then formWidth += SystemInformation.VerticalScrollBarWidth
        Me.ClientSize = New System.Drawing.Size(formWidth, formHeight)
        Me.StartPosition = FormStartPosition.CenterScreen
        MyBase.ShowDialog()

    End Sub

    Private Sub cmbgpname_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbgpname.KeyUp
        procedure.AutoComplete(cmbgpname, e, True)
    End Sub

    Private Sub update_grid()
        If cmbgpname.SelectedIndex <> -1 Then
            ' Prefix match on the groups column; single quotes are doubled, so "Bob's" becomes
            ' 'Bob''s%' and does not break the filter expression.
            dvitems.RowFilter = "groups like '" + cmbgpname.Text.Replace("'", "''") + "%'"
        Else
            ' With no selected group the filter is cleared and every row shows again.
            dvitems.RowFilter = ""
        End If
        flex_grd.DataSource = dvitems
    End Sub

    Private Sub cmbgpname_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbgpname.SelectedIndexChanged
        update_grid()
    End Sub

    ''' <summary>
    ''' Only closes the form; the grid's current row stays set for whoever reads the choice
    ''' afterwards.
    ''' </summary>
    Private Sub Accept()
        Me.Close()
    End Sub

    Private Sub flex_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles flex_grd.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
                ' Down with no current row moves to row 0, but only when the grid has more than
                ' one row.
                If flex_grd.Row < 0 And flex_grd.Rows.Count > 1 Then
                    flex_grd.Row = 0
                End If
            Case Keys.Tab
                cmbgpname.Focus()
            Case Keys.Return
                e.Handled = True
                Accept()
            Case Keys.Escape
                e.Handled = True
                Me.Close()
                ' Escape leaves no current row; set after Close, whose validation refills the grid.
                flex_grd.Row = -1
        End Select
    End Sub

    Private Sub flex_grd_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles flex_grd.DoubleClick
        If flex_grd.Row > 0 Then
            Accept()
        End If
    End Sub

    ''' <summary>
    ''' Re-applies the filter when focus leaves the combo, after typing and autocomplete may have
    ''' changed the selection.
    ''' </summary>
    Private Sub cmbgpname_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbgpname.Validated
        update_grid()
    End Sub
End Class
