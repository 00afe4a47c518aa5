<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmmain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tbtnledger As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbtninventry As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbtnpurchase As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbtnsales As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbtnvoucher As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbtnsetting As System.Windows.Forms.ToolBarButton
    Friend WithEvents Menusales As System.Windows.Forms.MenuItem
    Friend WithEvents btnreport As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Menupurchase As System.Windows.Forms.MenuItem
    Friend WithEvents Menustartup_page As System.Windows.Forms.MenuItem
    Friend WithEvents tbtnweb As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuAboutus As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents Menuhelp As System.Windows.Forms.MenuItem
    Friend WithEvents Menutechsupport As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents Menuchkupdate As System.Windows.Forms.MenuItem
    Friend WithEvents Menuupgradetofull As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents Menureport As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tbtnhome As System.Windows.Forms.ToolBarButton
    Friend WithEvents Panel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents Menumainedit As System.Windows.Forms.MenuItem
    Friend WithEvents tbtnnext As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbtnback As System.Windows.Forms.ToolBarButton
    Friend WithEvents Panel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents ToolBar As System.Windows.Forms.ToolBar
    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents MenuInventoryinfo As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuexit As System.Windows.Forms.MenuItem
    Friend WithEvents mnufile As System.Windows.Forms.MenuItem
    Friend WithEvents mnurvj As System.Windows.Forms.MenuItem
    Friend WithEvents mnuledger As System.Windows.Forms.MenuItem
    Friend WithEvents mnumaster As System.Windows.Forms.MenuItem
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MainMenu = New System.Windows.Forms.MainMenu
        Me.mnufile = New System.Windows.Forms.MenuItem
        Me.Menustartup_page = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuexit = New System.Windows.Forms.MenuItem
        Me.mnumaster = New System.Windows.Forms.MenuItem
        Me.mnuledger = New System.Windows.Forms.MenuItem
        Me.MenuInventoryinfo = New System.Windows.Forms.MenuItem
        Me.Menumainedit = New System.Windows.Forms.MenuItem
        Me.mnurvj = New System.Windows.Forms.MenuItem
        Me.Menusales = New System.Windows.Forms.MenuItem
        Me.Menupurchase = New System.Windows.Forms.MenuItem
        Me.Menureport = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.Menuhelp = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.Menutechsupport = New System.Windows.Forms.MenuItem
        Me.Menuchkupdate = New System.Windows.Forms.MenuItem
        Me.Menuupgradetofull = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuAboutus = New System.Windows.Forms.MenuItem
        Me.ToolBar = New System.Windows.Forms.ToolBar
        Me.tbtnback = New System.Windows.Forms.ToolBarButton
        Me.tbtnnext = New System.Windows.Forms.ToolBarButton
        Me.tbtnhome = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.tbtnvoucher = New System.Windows.Forms.ToolBarButton
        Me.tbtnsales = New System.Windows.Forms.ToolBarButton
        Me.tbtnpurchase = New System.Windows.Forms.ToolBarButton
        Me.tbtninventry = New System.Windows.Forms.ToolBarButton
        Me.tbtnledger = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.tbtnsetting = New System.Windows.Forms.ToolBarButton
        Me.btnreport = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.tbtnweb = New System.Windows.Forms.ToolBarButton
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusBar = New System.Windows.Forms.StatusBar
        Me.Panel1 = New System.Windows.Forms.StatusBarPanel
        Me.Panel2 = New System.Windows.Forms.StatusBarPanel
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnufile, Me.mnumaster, Me.Menumainedit, Me.Menureport, Me.mnuHelp})
        Me.mnufile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menustartup_page, Me.MenuItem2, Me.mnuexit})
        Me.mnufile.Text = "&File"
        Me.Menustartup_page.Text = "&Startup Page"
        Me.MenuItem2.Text = "-"
        Me.mnuexit.Text = "E&xit"
        Me.mnumaster.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuledger, Me.MenuInventoryinfo})
        Me.mnumaster.Text = "&Masters"
        Me.mnuledger.Text = "&Ledger"
        Me.MenuInventoryinfo.Text = "&Inventory"
        Me.Menumainedit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnurvj, Me.Menusales, Me.Menupurchase})
        Me.Menumainedit.Text = "&Entries"
        Me.mnurvj.Text = "&Vouchers"
        Me.Menusales.Text = "&Sales"
        Me.Menupurchase.Text = "&Purchase"
        Me.Menureport.Text = "&Report"
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menuhelp, Me.MenuItem3, Me.Menutechsupport, Me.Menuchkupdate, Me.Menuupgradetofull, Me.MenuItem7, Me.MenuAboutus})
        Me.mnuHelp.Text = "&Help"
        Me.Menuhelp.Text = "&Contents"
        Me.MenuItem3.Text = "-"
        Me.Menutechsupport.Text = "&Technical Support"
        Me.Menuchkupdate.Text = "Check for &Updates"
        Me.Menuupgradetofull.Text = "U&pgrade to Full Version"
        Me.Menuupgradetofull.Visible = False
        Me.MenuItem7.Text = "-"
        Me.MenuAboutus.Text = "&About"
        '
        'ToolBar
        '
        Me.ToolBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbtnback, Me.tbtnnext, Me.tbtnhome, Me.ToolBarButton1, Me.tbtnvoucher, Me.tbtnsales, Me.tbtnpurchase, Me.tbtninventry, Me.tbtnledger, Me.ToolBarButton2, Me.tbtnsetting, Me.btnreport, Me.ToolBarButton3, Me.tbtnweb})
        Me.ToolBar.DropDownArrows = True
        Me.ToolBar.ImageList = Me.ImageList
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.ShowToolTips = True
        Me.ToolBar.TabIndex = 0
        Me.ToolBar.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        Me.tbtnback.Enabled = False
        Me.tbtnback.Text = "Back"
        Me.tbtnnext.Enabled = False
        Me.tbtnnext.Text = "Forward"
        Me.tbtnhome.Text = "Home"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.tbtnvoucher.Text = "Voucher"
        Me.tbtnsales.Text = "Sales"
        Me.tbtnpurchase.Text = "Purchase"
        Me.tbtninventry.Text = "Inventory"
        Me.tbtnledger.Text = "Account"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.tbtnsetting.Text = "Settings"
        Me.btnreport.Text = "Report"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        Me.tbtnweb.Text = "Web"
        '
        'ImageList
        '
        Me.ImageList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList.ImageSize = New System.Drawing.Size(16, 16)
        '
        'StatusBar
        '
        Me.StatusBar.Name = "StatusBar"
        Me.StatusBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.Panel1, Me.Panel2})
        Me.StatusBar.ShowPanels = True
        Me.StatusBar.Size = New System.Drawing.Size(792, 22)
        Me.StatusBar.TabIndex = 1
        Me.Panel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.Panel1.Text = "Ready"
        Me.Panel2.MinWidth = 160
        Me.Panel2.Width = 160
        '
        'frmmain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 553)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.StatusBar, Me.ToolBar})
        Me.IsMdiContainer = True
        Me.Menu = Me.MainMenu
        Me.Name = "frmmain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Accounting"
        CType(Me.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
