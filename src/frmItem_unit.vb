' Maintains the unit_type table, whose rows pair a type name with a decimal_part number. On load,
' and after every save or delete, updatelst refills the list with all type names; a double-click
' or Enter on the list copies the chosen row into the two edit boxes, where it can be edited and
' then saved or deleted. Each handler makes its own accountcls, runs SQL built from the box text
' with quotes doubled by sqltext, and drops the object afterwards. Save and delete both match on
' the type text, so changing the type name and saving adds a new row and leaves the old one in
' place.
Imports System.Data.OleDb
Public Class frmItem_unit
    Inherits System.Windows.Forms.Form
    Friend modify As Boolean = False
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub btnsave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnsave.Click
        ' Both boxes must hold text; an empty decimal box is refused rather than being saved as
        ' zero by Val.
        If Len(editType.Text) = 0 Or Len(editdecimal.Text) = 0 Then
            MsgBox("Please Check the Values ", MsgBoxStyle.Question, "Values Can't be Empty")
            Exit Sub
        End If

        Dim acc As New accountcls
        Dim mydr As OleDbDataReader = acc.selectsql("select * from unit_type where type='" & sqltext(editType.Text) & "'")
        ' When a row with this type already exists, only its decimal_part changes, because type is
        ' set to the value it already has; otherwise a new row is inserted. For example, saving Kg
        ' with 3 updates the existing Kg row to decimal_part 3.
        If mydr.Read() Then
            acc.executenonquery("update unit_type set type='" & sqltext(editType.Text) & "',decimal_part=" & Val(editdecimal.Text) & " where type='" & sqltext(editType.Text) & "'")
        Else
            acc.executenonquery("insert into unit_type (type,decimal_part) values ('" & sqltext(editType.Text) & "'," & Val(editdecimal.Text) & " )")
        End If
        mydr.Close()

        acc = Nothing
        updatelst()
    End Sub

    Private Sub Item_unit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        updatelst()
    End Sub

    Private Sub Item_unit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then Me.Close()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        editType.Text = ""
        ' The integer 0 becomes the text "0", so a new unit starts with a decimal part of zero.
        editdecimal.Text = 0
        editType.Focus()
    End Sub

    Private Sub lstview_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstview.DoubleClick
        Dim acc As New accountcls
        Dim mydr As OleDbDataReader = acc.selectsql("select * from unit_type where type='" & sqltext(CStr(lstview.SelectedItem)) & "'")
        If mydr.Read() Then
            editType.Text = mydr("type")
            editdecimal.Text = mydr("decimal_part")
        End If
        mydr.Close()
        acc = Nothing
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If MsgBox("Do you want to delete the Unit -" & editType.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Warning") = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim acc As New accountcls
        acc.executenonquery("delete * from unit_type where type='" & sqltext(editType.Text) & "'")
        acc = Nothing
        updatelst()
        ' Reuses the add handler to clear the boxes, so the deleted type is not left on screen.
        btnAdd_Click(sender, e)
    End Sub
    Private Sub updatelst()
        Dim acc As New accountcls
        Dim mydr As OleDbDataReader = acc.selectsql("select * from unit_type ")
        ' Clearing first stops the names from being listed twice after each refresh.
        lstview.Items.Clear()
        Do While mydr.Read()
            lstview.Items.Add(mydr("type"))
        Loop
        mydr.Close()
        acc = Nothing
        lstview.Refresh()
    End Sub

    Private Sub lstview_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lstview.KeyPress
        ' Enter on the list loads the selected row just as a double-click does.
        If e.KeyChar = ControlChars.Cr Then Call lstview_DoubleClick(sender, e)
    End Sub

    Private Sub lstview_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstview.SelectedIndexChanged
    End Sub

    Private Sub editdecimal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles editdecimal.KeyPress
        ' Only digits and backspace get through, so the decimal part stays a single digit
        ' from 0 to 9.
        If (e.KeyChar < "0" Or e.KeyChar > "9") And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
    End Sub

    Private Sub editdecimal_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles editdecimal.Leave
        ' Leaving the decimal box moves focus straight to save, so the next Enter or Space saves
        ' the entry.
        btnsave.Focus()
    End Sub

    Private Sub editType_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles editType.KeyUp
        procedure.editmask(editType, e, "Propertext")
    End Sub

    Private Function sqltext(ByVal value As String) As String
        ' Doubles each single quote so it stays inside the SQL string literal, for example it's
        ' becomes it''s.
        Return Replace(value, "'", "''")
    End Function

End Class
