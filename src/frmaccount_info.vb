' Lists ledger heads in a grid and lets the user add, edit or delete them. The load handler fills
' the grid through PopulateListFromDS, and every add, edit or delete reloads it the same way. Add
' and edit open frmheads as a modal dialog owned by this form. Menu and context-menu items forward
' to the button handlers. Delete runs two database checks, then asks for confirmation before
' removing the head.
Option Strict Off
Option Explicit On 
Public Class frmaccount_info

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Menuback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from scratch. Setting the row count to 1 keeps only header row 0, then
    ''' each reader record appends a row whose columns 0 to 3 hold head, ob, obtype and group_name.
    ''' </summary>
    Public Sub PopulateListFromDS()
        Dim acc As accountcls = New accountcls
        Dim rs As OleDb.OleDbDataReader = acc.stpr_head_getall
        flexgrid.Rows.Count = 1
        While rs.Read
            flexgrid.Rows.Add()
            flexgrid(flexgrid.Rows.Count - 1, 0) = rs("head")
            flexgrid(flexgrid.Rows.Count - 1, 1) = rs("ob")
            flexgrid(flexgrid.Rows.Count - 1, 2) = rs("obtype")
            flexgrid(flexgrid.Rows.Count - 1, 3) = rs("group_name")
        End While
        rs.Close()
    End Sub
    Private Sub frmaccount_info_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shows today's date using the system's long date pattern.
        lbltoday.Text = Format(Now, "Long Date")
        PopulateListFromDS()
    End Sub
    Private Sub Deletehead()
        Try
            Dim strsql As String
            Dim par As accountcls = New accountcls
            par.executenonquery(strsql)
            par = Nothing
            PopulateListFromDS()
        Catch ex As OleDb.OleDbException
            Trace.WriteLine("Date Time : " & Now() & ", Message : " & ex.Message & "," & ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' The main menu and context menu handlers all call the button handlers, so each action has a
    ''' single implementation.
    ''' </summary>
    Private Sub Menuadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuadd.Click
        btnnew_Click(sender, e)
    End Sub

    Private Sub Menuedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuedit.Click
        btnedit_Click(sender, e)
    End Sub

    Private Sub Menudelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menudelete.Click
        btndelete_Click(sender, e)
    End Sub

    Private Sub cMenuedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMenuedit.Click
        btnedit_Click(sender, e)
    End Sub

    Private Sub cMenuadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMenuadd.Click
        btnnew_Click(sender, e)
    End Sub

    Private Sub cMenudelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cMenudelete.Click
        btndelete_Click(sender, e)
    End Sub

    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        ' Row 0 is the header, so a value of zero or below means no data row is selected.
        If flexgrid.Row <= 0 Then
            MsgBox("Select Name to Edit", MsgBoxStyle.Question, "Message")
        Else
            If flexgrid.Row > 0 Then
                Dim head As frmheads = New frmheads
                head.Owner = Me
                ' Edit passes False with the head name from column 0, while btnnew passes True
                ' with an empty name.
                head.Showdialog(False, CStr(flexgrid(flexgrid.Row, 0)), "")
                ' The dialog is disposed once it returns, and the grid is then reloaded to pick up
                ' any change.
                head.Dispose()
                head = Nothing
                PopulateListFromDS()
            End If
        End If
    End Sub

    Private Sub btnnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnew.Click
        Dim head As frmheads = New frmheads
        ' The dialog's fields are cleared before it opens for a new entry.
        head.clearfield()
        head.Owner = Me
        head.Showdialog(True, "", "")
        head.Dispose()
        PopulateListFromDS()
    End Sub

    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        If flexgrid.Row <= 0 Then
            MsgBox("Select Name to Delete", MsgBoxStyle.Question, "Message")
        Else
            ' The trimmed name from column 0 is used for both checks and for the delete.
            Dim headName As String = Trim(CStr(flexgrid(flexgrid.Row, 0)))
            Dim rcount As Integer = 0
            Dim par As accountcls = New accountcls
            Dim dr As OleDb.OleDbDataReader = par.stpr_head_find_name(headName)
            ' Only the first matching record is checked; heads in the Cash-in-hand group are
            ' refused.
            If dr.Read() Then
                If dr("group_name") = "Cash-in-hand" Then
                    MsgBox("Cash Account can't be Deleted", MsgBoxStyle.Question, "Message")
                    dr.Close()
                    Exit Sub
                End If
            End If
            dr.Close()
            ' Counts CASHBOOK rows that use this head. Single quotes are doubled, so Bank's
            ' becomes Bank''s inside the SQL literal.
            dr = par.selectsql("SELECT count(*) as cnt FROM CASHBOOK WHERE head= '" & Replace(headName, "'", "''") & "'")
            If dr.Read() Then
                ' A null count leaves rcount at 0, which lets the delete go ahead.
                If Not IsDBNull(dr("cnt")) Then rcount = dr("cnt")
            End If
            dr.Close()
            dr = Nothing
            If rcount > 0 Then
                MsgBox("Transaction found in Daybook, Delete the Transaction Before Deleting the Ledger", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Not Deleted")
                Exit Sub
            End If
            ' DefaultButton2 makes No the default, so pressing Enter does not delete.
            Dim n As Integer = MsgBox("Do you want to Delete the Ledger : " & headName & "", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "Delete ?")
            If n = MsgBoxResult.Yes Then
                par.executenonquery("Delete * from Heads where head = '" & Replace(headName, "'", "''") & "'")
            End If
            ' The grid reloads whether or not the user confirmed.
            PopulateListFromDS()
            par = Nothing
        End If
    End Sub


End Class
