Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frminventry_info
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnitem_details = New System.Windows.Forms.Button
        Me.btnstock_groups = New System.Windows.Forms.Button
        Me.btnunit_of_measure = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbltoday = New System.Windows.Forms.Label
        Me.MainMenu = New System.Windows.Forms.MainMenu
        Me.Menufile = New System.Windows.Forms.MenuItem
        Me.Menustock_group = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.lbltophead = New System.Windows.Forms.Label
        Me.Menuunit_measure = New System.Windows.Forms.MenuItem
        Me.Menuitem_details = New System.Windows.Forms.MenuItem
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnitem_details, Me.btnstock_groups, Me.btnunit_of_measure, Me.GroupBox1})
        Me.Panel1.Location = New System.Drawing.Point(2, 16)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(148, 347)
        Me.Panel1.TabIndex = 19
        '
        'btnitem_details
        '
        Me.btnitem_details.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnitem_details.Location = New System.Drawing.Point(4, 112)
        Me.btnitem_details.Name = "btnitem_details"
        Me.btnitem_details.Size = New System.Drawing.Size(136, 24)
        Me.btnitem_details.TabIndex = 41
        Me.btnitem_details.Text = "Item Details"
        '
        'btnstock_groups
        '
        Me.btnstock_groups.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnstock_groups.Location = New System.Drawing.Point(4, 80)
        Me.btnstock_groups.Name = "btnstock_groups"
        Me.btnstock_groups.Size = New System.Drawing.Size(136, 24)
        Me.btnstock_groups.TabIndex = 40
        Me.btnstock_groups.Text = "Stock Groups"
        '
        'btnunit_of_measure
        '
        Me.btnunit_of_measure.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnunit_of_measure.Location = New System.Drawing.Point(4, 144)
        Me.btnunit_of_measure.Name = "btnunit_of_measure"
        Me.btnunit_of_measure.Size = New System.Drawing.Size(136, 24)
        Me.btnunit_of_measure.TabIndex = 39
        Me.btnunit_of_measure.Text = "Unit of Measure"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbltoday})
        Me.GroupBox1.Location = New System.Drawing.Point(4, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(136, 64)
        Me.GroupBox1.TabIndex = 38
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
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menufile})
        '
        'Menufile
        '
        Me.Menufile.Index = 0
        Me.Menufile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menustock_group, Me.Menuitem_details, Me.Menuunit_measure, Me.MenuItem2})
        Me.Menufile.MergeType = System.Windows.Forms.MenuMerge.MergeItems
        Me.Menufile.Text = "&File"
        '
        'Menustock_group
        '
        Me.Menustock_group.Index = 0
        Me.Menustock_group.MergeType = System.Windows.Forms.MenuMerge.MergeItems
        Me.Menustock_group.Text = "Stock Group"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 3
        Me.MenuItem2.Text = "-"
        '
        'lbltophead
        '
        Me.lbltophead.BackColor = System.Drawing.Color.AntiqueWhite
        Me.lbltophead.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltophead.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltophead.Name = "lbltophead"
        Me.lbltophead.Size = New System.Drawing.Size(538, 16)
        Me.lbltophead.TabIndex = 35
        Me.lbltophead.Text = "Item Details."
        '
        'Menuunit_measure
        '
        Me.Menuunit_measure.Index = 2
        Me.Menuunit_measure.Text = "Unit Measure"
        '
        'Menuitem_details
        '
        Me.Menuitem_details.Index = 1
        Me.Menuitem_details.Text = "Item Details"
        '
        'frminventry_info
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(538, 349)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbltophead, Me.Panel1})
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu
        Me.MinimizeBox = False
        Me.Name = "frminventry_info"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Menuitem_details As System.Windows.Forms.MenuItem
    Friend WithEvents lbltophead As System.Windows.Forms.Label
    Friend WithEvents Menuunit_measure As System.Windows.Forms.MenuItem
    Friend WithEvents lbltoday As System.Windows.Forms.Label
    Friend WithEvents Menustock_group As System.Windows.Forms.MenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Menufile As System.Windows.Forms.MenuItem
    Friend WithEvents btnitem_details As System.Windows.Forms.Button
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents btnstock_groups As System.Windows.Forms.Button
    Friend WithEvents btnunit_of_measure As System.Windows.Forms.Button
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
