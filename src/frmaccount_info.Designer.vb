Partial Class frmaccount_info
    Inherits System.Windows.Forms.Form
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents flexgrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lbltophead As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Menufile As System.Windows.Forms.MenuItem
    Friend WithEvents lbltoday As System.Windows.Forms.Label
    Friend WithEvents Menupreview As System.Windows.Forms.MenuItem
    Friend WithEvents Menumainedit As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Menuadd As System.Windows.Forms.MenuItem
    Friend WithEvents Menuedit As System.Windows.Forms.MenuItem
    Friend WithEvents Menudelete As System.Windows.Forms.MenuItem
    Friend WithEvents lblstyle As System.Windows.Forms.Label
    Friend WithEvents cMenudelete As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents cMenuedit As System.Windows.Forms.MenuItem
    Friend WithEvents btnnew As System.Windows.Forms.Button
    Friend WithEvents cMenuadd As System.Windows.Forms.MenuItem
    Friend WithEvents btndelete As System.Windows.Forms.Button
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents btnedit As System.Windows.Forms.Button
    Friend WithEvents Paneldetails As System.Windows.Forms.Panel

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnedit = New System.Windows.Forms.Button
        Me.btndelete = New System.Windows.Forms.Button
        Me.btnnew = New System.Windows.Forms.Button
        Me.flexgrid = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.cMenuedit = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.cMenuadd = New System.Windows.Forms.MenuItem
        Me.cMenudelete = New System.Windows.Forms.MenuItem
        Me.MainMenu = New System.Windows.Forms.MainMenu
        Me.Menufile = New System.Windows.Forms.MenuItem
        Me.Menupreview = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.Menumainedit = New System.Windows.Forms.MenuItem
        Me.Menuadd = New System.Windows.Forms.MenuItem
        Me.Menuedit = New System.Windows.Forms.MenuItem
        Me.Menudelete = New System.Windows.Forms.MenuItem
        Me.Paneldetails = New System.Windows.Forms.Panel
        Me.lblstyle = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbltoday = New System.Windows.Forms.Label
        Me.lbltophead = New System.Windows.Forms.Label
        CType(Me.flexgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Paneldetails.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnedit
        '
        Me.btnedit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnedit.Location = New System.Drawing.Point(4, 112)
        Me.btnedit.Name = "btnedit"
        Me.btnedit.Size = New System.Drawing.Size(136, 23)
        Me.btnedit.TabIndex = 31
        Me.btnedit.Text = "&Edit"
        Me.ToolTip1.SetToolTip(Me.btnedit, "Save Ledger")
        '
        'btndelete
        '
        Me.btndelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btndelete.Location = New System.Drawing.Point(4, 144)
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(136, 23)
        Me.btndelete.TabIndex = 32
        Me.btndelete.Text = "&Delete"
        Me.ToolTip1.SetToolTip(Me.btndelete, "Delete Selected ledger")
        '
        'btnnew
        '
        Me.btnnew.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnnew.Location = New System.Drawing.Point(4, 80)
        Me.btnnew.Name = "btnnew"
        Me.btnnew.Size = New System.Drawing.Size(136, 23)
        Me.btnnew.TabIndex = 30
        Me.btnnew.Text = "&Add"
        Me.ToolTip1.SetToolTip(Me.btnnew, "Edit New Ledger")
        '
        'flexgrid
        '
        Me.flexgrid.AllowEditing = False
        Me.flexgrid.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.flexgrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.flexgrid.AutoGenerateColumns = False
        Me.flexgrid.AutoSearch = C1.Win.C1FlexGrid.AutoSearchEnum.FromTop
        Me.flexgrid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.XpThemes
        Me.flexgrid.ColumnInfo = "4,0,0,0,0,85,Columns:0{Width:300;Caption:""Name"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Width:100;Caption:""Opening Balance"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "2{Width:33;Caption:""Type"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "3{Widt" & _
            "h:150;Caption:""Under"";}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        Me.flexgrid.ContextMenu = Me.ContextMenu1
        Me.flexgrid.ExtendLastCol = True
        Me.flexgrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flexgrid.Location = New System.Drawing.Point(152, 16)
        Me.flexgrid.Name = "flexgrid"
        Me.flexgrid.Rows.Count = 1
        Me.flexgrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flexgrid.ShowCellLabels = True
        Me.flexgrid.Size = New System.Drawing.Size(414, 256)
        Me.flexgrid.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColo" & _
            "r:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTotal{BackColor:Black;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColor:Con" & _
            "trolDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        Me.flexgrid.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.flexgrid, "Double Click Ledger to Navigate")
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cMenuedit, Me.MenuItem1, Me.cMenuadd, Me.cMenudelete})
        '
        'cMenuedit
        '
        Me.cMenuedit.DefaultItem = True
        Me.cMenuedit.Index = 0
        Me.cMenuedit.Text = "Edit"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "-"
        '
        'cMenuadd
        '
        Me.cMenuadd.Index = 2
        Me.cMenuadd.Text = "Add New Ledger.."
        '
        'cMenudelete
        '
        Me.cMenudelete.Index = 3
        Me.cMenudelete.Text = "Delete"
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menufile, Me.Menumainedit})
        '
        'Menufile
        '
        Me.Menufile.Index = 0
        Me.Menufile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menupreview, Me.MenuItem2})
        Me.Menufile.MergeType = System.Windows.Forms.MenuMerge.MergeItems
        Me.Menufile.Text = "&File"
        '
        'Menupreview
        '
        Me.Menupreview.Enabled = False
        Me.Menupreview.Index = 0
        Me.Menupreview.MergeType = System.Windows.Forms.MenuMerge.MergeItems
        Me.Menupreview.Text = "Print Preview.."
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'Menumainedit
        '
        Me.Menumainedit.Index = 1
        Me.Menumainedit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menuadd, Me.Menuedit, Me.Menudelete})
        Me.Menumainedit.MergeOrder = 1
        Me.Menumainedit.MergeType = System.Windows.Forms.MenuMerge.MergeItems
        Me.Menumainedit.Text = "&Edit"
        '
        'Menuadd
        '
        Me.Menuadd.Index = 0
        Me.Menuadd.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.Menuadd.Text = "Add"
        '
        'Menuedit
        '
        Me.Menuedit.Index = 1
        Me.Menuedit.Shortcut = System.Windows.Forms.Shortcut.CtrlE
        Me.Menuedit.Text = "Edit"
        '
        'Menudelete
        '
        Me.Menudelete.Index = 2
        Me.Menudelete.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        Me.Menudelete.Text = "Delete"
        '
        'Paneldetails
        '
        Me.Paneldetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Paneldetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Paneldetails.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnedit, Me.btndelete, Me.btnnew, Me.lblstyle, Me.GroupBox1})
        Me.Paneldetails.Location = New System.Drawing.Point(1, 16)
        Me.Paneldetails.Name = "Paneldetails"
        Me.Paneldetails.Size = New System.Drawing.Size(148, 256)
        Me.Paneldetails.TabIndex = 33
        '
        'lblstyle
        '
        Me.lblstyle.BackColor = System.Drawing.SystemColors.Control
        Me.lblstyle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblstyle.Location = New System.Drawing.Point(4, 168)
        Me.lblstyle.Name = "lblstyle"
        Me.lblstyle.Size = New System.Drawing.Size(136, 3)
        Me.lblstyle.TabIndex = 34
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbltoday})
        Me.GroupBox1.Location = New System.Drawing.Point(4, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(136, 64)
        Me.GroupBox1.TabIndex = 33
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Today"
        '
        'lbltoday
        '
        Me.lbltoday.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltoday.Location = New System.Drawing.Point(3, 16)
        Me.lbltoday.Name = "lbltoday"
        Me.lbltoday.Size = New System.Drawing.Size(130, 45)
        Me.lbltoday.TabIndex = 0
        Me.lbltoday.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbltophead
        '
        Me.lbltophead.BackColor = System.Drawing.Color.AntiqueWhite
        Me.lbltophead.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltophead.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltophead.Name = "lbltophead"
        Me.lbltophead.Size = New System.Drawing.Size(570, 16)
        Me.lbltophead.TabIndex = 34
        Me.lbltophead.Text = "Account Details."
        '
        'frmaccount_info
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(224, 224, 224)
        Me.ClientSize = New System.Drawing.Size(570, 276)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbltophead, Me.Paneldetails, Me.flexgrid})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu
        Me.MinimizeBox = False
        Me.Name = "frmaccount_info"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.flexgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Paneldetails.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
