<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmstartup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnopen As System.Windows.Forms.Button
    Friend WithEvents Menunewcompany As System.Windows.Forms.MenuItem
    Friend WithEvents Menuopencompany As System.Windows.Forms.MenuItem
    Friend WithEvents chkshowexistfiles As System.Windows.Forms.CheckBox
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents flexgrid As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Menuopen As System.Windows.Forms.MenuItem
    Friend WithEvents Menuclose As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents Menufile As System.Windows.Forms.MenuItem
    Friend WithEvents chkstartup As System.Windows.Forms.CheckBox
    Friend WithEvents Menudelete As System.Windows.Forms.MenuItem
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.btnopen = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.Menufile = New System.Windows.Forms.MenuItem
        Me.Menunewcompany = New System.Windows.Forms.MenuItem
        Me.Menuopencompany = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.Menuclose = New System.Windows.Forms.MenuItem
        Me.chkstartup = New System.Windows.Forms.CheckBox
        Me.Btnclose = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.flexgrid = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.chkshowexistfiles = New System.Windows.Forms.CheckBox
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu
        Me.Menudelete = New System.Windows.Forms.MenuItem
        Me.Menuopen = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        CType(Me.flexgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnopen
        '
        Me.btnopen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnopen.Location = New System.Drawing.Point(110, 272)
        Me.btnopen.Name = "btnopen"
        Me.btnopen.Size = New System.Drawing.Size(88, 22)
        Me.btnopen.TabIndex = 1
        Me.btnopen.Text = "&Open"
        Me.ToolTip1.SetToolTip(Me.btnopen, "Open Existing Company")
        '
        'btnNew
        '
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNew.Location = New System.Drawing.Point(202, 272)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(88, 22)
        Me.btnNew.TabIndex = 2
        Me.btnNew.Text = "&New"
        Me.ToolTip1.SetToolTip(Me.btnNew, "Create New Company")
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menufile})
        '
        'Menufile
        '
        Me.Menufile.Index = 0
        Me.Menufile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menunewcompany, Me.Menuopencompany, Me.MenuItem4, Me.Menuclose})
        Me.Menufile.MergeType = System.Windows.Forms.MenuMerge.Replace
        Me.Menufile.Text = "&File"
        '
        'Menunewcompany
        '
        Me.Menunewcompany.Index = 0
        Me.Menunewcompany.Text = "New Company"
        '
        'Menuopencompany
        '
        Me.Menuopencompany.Index = 1
        Me.Menuopencompany.Text = "Open Company"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 2
        Me.MenuItem4.Text = "-"
        '
        'Menuclose
        '
        Me.Menuclose.Index = 3
        Me.Menuclose.Shortcut = System.Windows.Forms.Shortcut.AltF4
        Me.Menuclose.Text = "Close"
        '
        'chkstartup
        '
        Me.chkstartup.Checked = True
        Me.chkstartup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkstartup.Enabled = False
        Me.chkstartup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkstartup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkstartup.Location = New System.Drawing.Point(312, 3)
        Me.chkstartup.Name = "chkstartup"
        Me.chkstartup.Size = New System.Drawing.Size(164, 16)
        Me.chkstartup.TabIndex = 3
        Me.chkstartup.Text = "&Show start page at Startup"
        '
        'Btnclose
        '
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Btnclose.Location = New System.Drawing.Point(293, 272)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(88, 22)
        Me.Btnclose.TabIndex = 4
        Me.Btnclose.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.Btnclose, "Close Cap")
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(12, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(232, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Recently opened Files"
        '
        'flexgrid
        '
        Me.flexgrid.AllowEditing = False
        Me.flexgrid.AutoSearch = C1.Win.C1FlexGrid.AutoSearchEnum.FromCursor
        Me.flexgrid.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.XpThemes
        Me.flexgrid.ColumnInfo = "3,0,0,0,0,85,Columns:0{Width:160;Caption:""Company"";}" & vbTab & "1{Width:175;Caption:""Path"";" & _
            "}" & vbTab & "2{Width:130;Caption:""Last Accessed"";}" & vbTab
        Me.flexgrid.ContextMenu = Me.ContextMenu1
        Me.flexgrid.ExtendLastCol = True
        Me.flexgrid.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flexgrid.Location = New System.Drawing.Point(8, 48)
        Me.flexgrid.Name = "flexgrid"
        Me.flexgrid.Rows.Count = 1
        Me.flexgrid.ScrollTips = True
        Me.flexgrid.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flexgrid.Size = New System.Drawing.Size(472, 216)
        Me.flexgrid.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab & _
            "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & "Search{BackColor:Highlight;" & _
            "ForeColor:HighlightText;}" & vbTab & "Frozen{BackColor:Beige;}" & vbTab & "EmptyArea{BackColor:AppWorkspace" & _
            ";Border:Flat,1,ControlDarkDark,Both;}" & vbTab & "GrandTotal{BackColor:Black;ForeColor:White;}" & vbTab & "Subtota" & _
            "l0{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal1{BackColor:ControlDark" & _
            "Dark;ForeColor:White;}" & vbTab & "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Su" & _
            "btotal3{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & "Subtotal4{BackColor:ControlDa" & _
            "rkDark;ForeColor:White;}" & vbTab & "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab)
        Me.flexgrid.TabIndex = 0
        '
        'chkshowexistfiles
        '
        Me.chkshowexistfiles.Checked = True
        Me.chkshowexistfiles.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkshowexistfiles.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkshowexistfiles.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkshowexistfiles.Location = New System.Drawing.Point(136, 4)
        Me.chkshowexistfiles.Name = "chkshowexistfiles"
        Me.chkshowexistfiles.Size = New System.Drawing.Size(164, 16)
        Me.chkshowexistfiles.TabIndex = 6
        Me.chkshowexistfiles.Text = "&Show Only Existing Company"
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menuopen, Me.MenuItem3, Me.Menudelete})
        '
        'Menudelete
        '
        Me.Menudelete.Index = 2
        Me.Menudelete.Text = "Delete"
        '
        'Menuopen
        '
        Me.Menuopen.Index = 0
        Me.Menuopen.Text = "Open"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "-"
        '
        'frmstartup
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(490, 299)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkshowexistfiles, Me.flexgrid, Me.Btnclose, Me.chkstartup, Me.btnNew, Me.btnopen, Me.Label1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmstartup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Startup Page"
        CType(Me.flexgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
