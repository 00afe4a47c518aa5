''' <summary>
''' Main MDI window that creates one instance of each working form up front and routes menu items
''' and toolbar buttons to them through procedure.openform. The voucher, sales and purchase forms
''' refresh their combo lists first. On load it reads a settings row to pick a company file to open
''' automatically, and falls back to the startup dialog if there is none. Toolbar Back and Forward
''' step the navigateform index through the current MdiChildren array. Exiting or closing the window
''' calls procedure.Close_company.
''' </summary>
Public Class frmmain
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region
    ''' <summary>
    ''' Index into Me.MdiChildren used only by the toolbar Back and Forward buttons; it starts at
    ''' the first child.
    ''' </summary>
    Friend navigateform As Integer = 0
    ''' <summary>
    ''' Each handler passes these same instances to procedure.openform, so a form keeps its field
    ''' values between openings instead of being rebuilt.
    ''' </summary>
    Friend frmaccountinfo As New frmaccount_info
    Friend frmcashbookrepo As New frmcashbook_repo
    Friend frmtrialbalance As New frmtrial_balance
    Friend frminventry As New frminventry_info
    Friend frm_sales As New frmsales_info
    Friend frm_purchase As New frmpurchase_info
    Friend frm_monthly_repo As New frmmonthly_Details
    Friend frm_gledger_repo As New frmgledger_repo
    Friend frm_pandl As New frmprofit_loss_ac
    Friend frm_balance_sheet As New frmBalance_sheet
    Friend frm_desktop As New frmDesktop
    Friend frm_vra As New frmvra
    Friend frm_stocksummary As New frmstocksummary_repo
    Friend frm_stockmonth_repo As New frmstockmonthly_repo
    Friend frm_stockdetails_repo As New frminvoice_details_repo
    Friend frm_vat_repo As New frmvat_repo
    Friend frm_vatsummaryrepo As New frmvatsummary_repo
    Friend frm_expirerepo As New frmexpiredt_repo
    Private Sub mnuledger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuledger.Click
        procedure.openform(frmaccountinfo)

    End Sub

    Private Sub mnurvj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnurvj.Click
        ' Combo lists are refreshed every time before the form is shown, not only when it is first
        ' created.
        frm_vra.update_cmb()
        procedure.openform(frm_vra)

    End Sub

    Private Sub mnuexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuexit.Click
        ' End stops the process at once without raising the Closed event, so the company must be
        ' closed here first.
        procedure.Close_company()
        End

    End Sub


    Private Sub frmmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A zero-length path is what later selects the startup dialog, so it is cleared before the
        ' settings are read.
        procedure.capfile_location = ""
        If System.IO.File.Exists(Application.StartupPath & "\" & "config.ini") Then
            Dim db As New DBhandle(procedure.configstring)

            Dim rec As OleDb.OleDbDataReader = db.selectsql("select * from settings")
            If rec.Read Then
                ' A null column and a path to a file that no longer exists both leave the path
                ' empty.
                If IsDBNull(rec("allwaysopen")) <> True Then procedure.capfile_location = rec("allwaysopen")
                If System.IO.File.Exists(procedure.capfile_location) = False Then
                    procedure.capfile_location = ""
                End If
                ' accounting_only is only assigned when config.ini exists and the settings table
                ' has a row.
                procedure.accounting_only = rec("accountonly_register")
            End If
            rec.Close()
            rec = Nothing
            db = Nothing
        End If
        If procedure.capfile_location.Length = 0 Then
            procedure.frm_startup.Owner = Me
            procedure.frm_startup.ShowDialog()
        Else
            ' The startup dialog is also the fallback when opening the remembered file returns
            ' False.
            If Not procedure.open_company(procedure.capfile_location) Then
                procedure.frm_startup.Owner = Me
                procedure.frm_startup.ShowDialog()
            End If
        End If
        StatusBar.Panels.Item(0).Text = "Ready"
    End Sub
    Private Sub ToolBar_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar.ButtonClick
        If e.Button.Text = "Back" Or e.Button.Text = "Forward" Then
            Dim children() As Form = Me.MdiChildren
            ' Back and Forward do nothing unless at least two MDI children are open.
            If (children.Length - 1) > 0 Then
                If e.Button.Text = "Forward" Then
                    ' With 3 children, Forward moves navigateform 0, then 1, then 2, and stops at
                    ' 2. Further clicks reopen children(2).
                    If navigateform >= 0 And navigateform < (children.Length - 1) Then
                        navigateform += 1
                    End If
                    procedure.openform(children(navigateform))
                End If
                If e.Button.Text = "Back" Then
                    ' While button 1 is disabled, Back first opens the second-to-last child. It
                    ' then steps the index down (e.g. 2 to 1), opens that child and re-enables
                    ' button 1.
                    If ToolBar.Buttons(1).Enabled = False Then procedure.openform(children(children.Length - 2))
                    If children.Length <> 0 And navigateform > 0 Then
                        navigateform -= 1
                    End If
                    procedure.openform(children(navigateform))
                    ToolBar.Buttons(1).Enabled = True

                End If

            End If

        End If
        If e.Button.Text = "Home" Then
            frm_desktop.Activate()
        End If
        ' Toolbar buttons call the menu handlers, so both paths run the same refresh-then-open
        ' steps.
        If e.Button.Text = "Voucher" Then
            mnurvj_Click(sender, e)
        End If
        If e.Button.Text = "Sales" Then
            Menusales_Click(sender, e)
        End If
        If e.Button.Text = "Purchase" Then
            Menupurchase_Click(sender, e)

        End If
        If e.Button.Text = "Inventory" Then
            MenuInventoryinfo_Click(sender, e)

        End If
        If e.Button.Text = "Account" Then
            mnuledger_Click(sender, e)

        End If
        If e.Button.Text = "Settings" Then
            ' Settings opens as a modal dialog owned by the main form and is disposed as soon as
            ' it closes.
            Dim frm As New frmproperty
            frm.Owner = Me
            frm.ShowDialog()
            frm.Dispose()

        End If
        If e.Button.Text = "Report" Then
            ' Unlike the cached forms, a new report form is created on each click.
            Dim frm_report As New frmreport
            procedure.openform(frm_report)

        End If
        If e.Button.Text = "Web" Then
            System.Diagnostics.Process.Start("http://www.vendor.example")

        End If
    End Sub

    Private Sub frmmain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' This covers closing through the window frame, which does not go through mnuexit_Click.
        Call procedure.Close_company()

    End Sub
  
    Private Sub Menustartup_page_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menustartup_page.Click
        procedure.frm_startup.Owner = Me
        procedure.frm_startup.ShowDialog()
    End Sub

    Private Sub MenuInventoryinfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuInventoryinfo.Click
        procedure.openform(frminventry)

    End Sub

    Private Sub Menupurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menupurchase.Click
        frm_purchase.update_cmb()
        procedure.openform(frm_purchase)

    End Sub

    Private Sub Menusales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menusales.Click
        frm_sales.update_cmb()
        procedure.openform(frm_sales)

    End Sub
    Public Sub stockmonth_repo(ByVal items As String)
        ' The form is opened before item_name is set and extract runs. For example,
        ' stockmonth_repo("Rice") shows the form, then loads its data for "Rice".
        procedure.openform(frm_stockmonth_repo)
        frm_stockmonth_repo.item_name = items
        frm_stockmonth_repo.extract(items)

    End Sub

    Private Sub MenuAboutus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuAboutus.Click
        Dim frm As New frmsplash
        ' The splash form is reused as the About box. The close button is made visible, and it is
        ' shown modelessly.
        frm.btnclose.Visible = True
        frm.Show()

    End Sub

    Private Sub Menuupgradetofull_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuupgradetofull.Click
        Dim frm As New frmunlock
        ' The unlock dialog is given the company name currently shown on the desktop form's label.
        frm.company = frm_desktop.lblcompany.Text
        frm.ShowDialog()
    End Sub

    Private Sub Menureport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menureport.Click
        Dim frm As New frmreport
        procedure.openform(frm)
    End Sub
End Class
