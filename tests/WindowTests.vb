Imports Accounting

''' <summary>
''' Jobs carried by the main window and the Properties window, through the program's own forms on a
''' company made from the template (TestCompany).
''' </summary>
Public Class WindowTests
    Public Sub New()
        NewCompany()
    End Sub

    ''' <summary>
    ''' Fills the Security tab as the user does, presses Apply and returns company.adminpassword as
    ''' open_company reads it.
    ''' </summary>
    Private Shared Function ApplyPassword(ByVal oldpassword As String, ByVal newpassword As String) As String
        Dim frm As New frmproperty
        frm.Show()
        frm.TabControl.SelectedTab = frm.Security
        frm.txtoldpassword.Text = oldpassword
        frm.txtnewpassword.Text = newpassword
        frm.txtconfirmpassword.Text = newpassword
        frm.btnpasswordapply.PerformClick()
        frm.Dispose()
        Dim r = New accountcls().selectsql("select * from Company")
        r.Read()
        ApplyPassword = Trim(r("adminpassword") & "")
        r.Close()
    End Function

    <Fact>
    Public Sub PasswordApplySetsThePasswordOpenCompanyAsksFor()
        Assert.Equal("abc", ApplyPassword("", "abc"))
    End Sub

    <Fact>
    Public Sub PasswordApplyRefusesAWrongOldPassword()
        Call New accountcls().executenonquery("update company set adminpassword='abc'")
        Assert.Equal("abc", ApplyPassword("abd", "xyz"))
    End Sub

    <Fact>
    Public Sub AccountingOnlyHidesTheInventoryButtons()
        procedure.open_company_as_accounting()
        Dim hidden As New List(Of String)
        For Each b As ToolBarButton In procedure.frm_main.ToolBar.Buttons
            If Not b.Visible Then hidden.Add(b.Text)
        Next
        Assert.Equal({"Sales", "Purchase", "Inventory"}, hidden)
    End Sub
End Class
