Imports System.IO
Imports System.Linq
Imports System.Reflection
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

    <Fact>
    Public Sub StartupApplyAsksBeforeReplacingAnotherStartupCompany()
        ' Apply looks for config.ini next to the program (the runner's folder) before writing it.
        Dim placed = Path.Combine(Application.StartupPath, "config.ini")
        File.Copy(Path.Combine(ProgramFolder, "config.ini"), placed, True)
        Try
            Dim config As New DBhandle(procedure.configstring)
            config.executenonquery("update settings set allwaysopen='/data/other.cap'")
            Dim frm As New frmproperty
            frm.Show()
            frm.chkstartup.Checked = True
            Dim dlg As New Dialogs With {.Answer = DialogResult.No}
            dlg.Run(Sub() Click(frm, "btnsettingapply_Click"))
            frm.Dispose()
            Assert.Contains(dlg.Seen, Function(m) m.StartsWith("Message: Cap file /data/other.cap is a Current startup Company"))
            Dim r = config.selectsql("select allwaysopen from settings")
            r.Read()
            Assert.Equal("/data/other.cap", r("allwaysopen"))
            r.Close()
        Finally
            File.Delete(placed)
        End Try
    End Sub

    ''' <summary>Presses a toolbar button of the main window as a click does.</summary>
    Private Shared Sub Press(ByVal text As String)
        Dim m = procedure.frm_main
        Dim button = m.ToolBar.Buttons.Cast(Of ToolBarButton).First(Function(b) b.Text = text)
        GetType(frmmain).GetMethod("ToolBar_ButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(m, New Object() {m.ToolBar, New ToolBarButtonClickEventArgs(button)})
    End Sub

    <Fact>
    Public Sub ChildWindowsOutliveCtrlF4()
        Dim m = procedure.frm_main
        procedure.openform(m.frm_desktop)
        Press("Account")
        ' Forward up to the last child window, then Ctrl+F4 in it (Mono closes and disposes a child).
        For i As Integer = 1 To m.MdiChildren.Length
            Press("Forward")
        Next
        Dim last As Form = m.MdiChildren(m.MdiChildren.Length - 1)
        Dim children As Integer = m.MdiChildren.Length
        ' A window on screen has its handle (the main window is not shown here).
        Assert.NotEqual(IntPtr.Zero, last.Handle)
        GetType(Form).GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(last, New Object() {New Message, Keys.Control Or Keys.F4})
        Assert.False(last.IsDisposed)
        Assert.Equal(children, m.MdiChildren.Length)
        ' Forward and Back step on, and the window opens again.
        Press("Forward")
        Press("Back")
        procedure.openform(last)
        Press("Account")
        Assert.Contains(m.frmaccountinfo, m.MdiChildren)
    End Sub

    <Fact>
    Public Sub EnterOnTheLastControlBackspaceInLettersAndAnEmptyLabel()
        ' Enter in a form's last control, and with a label after it: no next control to move to.
        Dim f As New frmheads
        procedure.control_handle(f.chkinterest, f, New KeyPressEventArgs(ChrW(Keys.Enter)))
        f.Controls.Add(New Label With {.TabIndex = 99})
        procedure.control_handle(f.chkinterest, f, New KeyPressEventArgs(ChrW(Keys.Enter)))
        f.Dispose()
        ' Backspace passes the letters-only mask.
        Dim backspace As New KeyPressEventArgs(ChrW(Keys.Back))
        procedure.control_handle(New TextBox, New Form, backspace, "C", False)
        Assert.False(backspace.Handled)
        ' The desktop's brushed label paints with no text.
        Dim d As New frmDesktop
        d.lblver.Text = ""
        Using bmp As New Drawing.Bitmap(100, 100), g As Drawing.Graphics = Drawing.Graphics.FromImage(bmp)
            procedure.BrushText_select(d.lblver, New PaintEventArgs(g, New Drawing.Rectangle(0, 0, 100, 100)))
        End Using
        d.Dispose()
    End Sub
End Class
