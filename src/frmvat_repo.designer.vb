<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmvat_repo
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents flex As C1.Win.C1FlexGrid.C1FlexGrid
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dte = New System.Windows.Forms.DateTimePicker
        Me.dtb = New System.Windows.Forms.DateTimePicker
        Me.btnextract = New System.Windows.Forms.Button
        Me.opgsalesledger = New System.Windows.Forms.RadioButton
        Me.opgpurchaseledger = New System.Windows.Forms.RadioButton
        Me.opgsales_ret = New System.Windows.Forms.RadioButton
        Me.opgpurchase_ret = New System.Windows.Forms.RadioButton
        Me.btnexport = New System.Windows.Forms.Button
        Me.Panellist = New System.Windows.Forms.Panel
        Me.flex = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Paneldetails = New System.Windows.Forms.Panel
        Me.lblstyle = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbltoday = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbltophead = New System.Windows.Forms.Label
        Me.Panellist.SuspendLayout()
        CType(Me.flex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Paneldetails.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dte
        '
        Me.dte.CustomFormat = ""
        Me.dte.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dte.Location = New System.Drawing.Point(36, 96)
        Me.dte.Name = "dte"
        Me.dte.Size = New System.Drawing.Size(96, 20)
        Me.dte.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.dte, "Ending Date")
        Me.dte.Value = New Date(2004, 9, 12, 0, 0, 0, 0)
        '
        'dtb
        '
        Me.dtb.CustomFormat = ""
        Me.dtb.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtb.Location = New System.Drawing.Point(36, 72)
        Me.dtb.Name = "dtb"
        Me.dtb.Size = New System.Drawing.Size(96, 20)
        Me.dtb.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.dtb, "Opening Date")
        Me.dtb.Value = New Date(2004, 9, 12, 0, 0, 0, 0)
        '
        'btnextract
        '
        Me.btnextract.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnextract.Location = New System.Drawing.Point(4, 264)
        Me.btnextract.Name = "btnextract"
        Me.btnextract.Size = New System.Drawing.Size(136, 24)
        Me.btnextract.TabIndex = 35
        Me.btnextract.Text = "&Extract"
        Me.ToolTip1.SetToolTip(Me.btnextract, "Extract the Data")
        '
        'opgsalesledger
        '
        Me.opgsalesledger.Appearance = System.Windows.Forms.Appearance.Button
        Me.opgsalesledger.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.opgsalesledger.Location = New System.Drawing.Point(4, 160)
        Me.opgsalesledger.Name = "opgsalesledger"
        Me.opgsalesledger.Size = New System.Drawing.Size(136, 24)
        Me.opgsalesledger.TabIndex = 40
        Me.opgsalesledger.Text = "&Sales Ledger"
        Me.opgsalesledger.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.opgsalesledger, "Print Only Cash Details")
        '
        'opgpurchaseledger
        '
        Me.opgpurchaseledger.Appearance = System.Windows.Forms.Appearance.Button
        Me.opgpurchaseledger.Checked = True
        Me.opgpurchaseledger.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.opgpurchaseledger.Location = New System.Drawing.Point(4, 128)
        Me.opgpurchaseledger.Name = "opgpurchaseledger"
        Me.opgpurchaseledger.Size = New System.Drawing.Size(136, 24)
        Me.opgpurchaseledger.TabIndex = 41
        Me.opgpurchaseledger.TabStop = True
        Me.opgpurchaseledger.Text = "&Purchase Ledger"
        Me.opgpurchaseledger.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.opgpurchaseledger, "Include Jurnal and Cash Details")
        '
        'opgsales_ret
        '
        Me.opgsales_ret.Appearance = System.Windows.Forms.Appearance.Button
        Me.opgsales_ret.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.opgsales_ret.Location = New System.Drawing.Point(4, 224)
        Me.opgsales_ret.Name = "opgsales_ret"
        Me.opgsales_ret.Size = New System.Drawing.Size(136, 24)
        Me.opgsales_ret.TabIndex = 42
        Me.opgsales_ret.Text = "&Sales Return Ledger"
        Me.opgsales_ret.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.opgsales_ret, "Print Only Cash Details")
        '
        'opgpurchase_ret
        '
        Me.opgpurchase_ret.Appearance = System.Windows.Forms.Appearance.Button
        Me.opgpurchase_ret.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.opgpurchase_ret.Location = New System.Drawing.Point(4, 192)
        Me.opgpurchase_ret.Name = "opgpurchase_ret"
        Me.opgpurchase_ret.Size = New System.Drawing.Size(136, 24)
        Me.opgpurchase_ret.TabIndex = 43
        Me.opgpurchase_ret.Text = "&Purchase Ret Ledger"
        Me.opgpurchase_ret.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.opgpurchase_ret, "Include Jurnal and Cash Details")
        '
        'btnexport
        '
        Me.btnexport.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnexport.Location = New System.Drawing.Point(5, 304)
        Me.btnexport.Name = "btnexport"
        Me.btnexport.Size = New System.Drawing.Size(136, 24)
        Me.btnexport.TabIndex = 44
        Me.btnexport.Text = "&Save to Excel"
        Me.ToolTip1.SetToolTip(Me.btnexport, "Export to Excel")
        '
        'Panellist
        '
        Me.Panellist.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panellist.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panellist.Controls.AddRange(New System.Windows.Forms.Control() {Me.flex})
        Me.Panellist.Location = New System.Drawing.Point(152, 16)
        Me.Panellist.Name = "Panellist"
        Me.Panellist.Size = New System.Drawing.Size(520, 445)
        Me.Panellist.TabIndex = 30
        '
        'flex
        '
        Me.flex.AllowEditing = False
        Me.flex.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.flex.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.XpThemes
        Me.flex.ColumnInfo = "10,0,0,0,0,85,Columns:0{Width:96;Caption:""Date"";DataType:System.DateTime;Format:""d"";TextAlign:LeftCenter;}" & vbTab & _
            "1{Width:97;Caption:""Tax Inv No."";}" & vbTab & _
            "2{Width:98;Caption:""Value @ 4%"";DataType:System.Decimal;TextAlign:RightCenter;TextAlignFixed:RightBottom;}" & vbTab & _
            "3{Width:74;Caption:""Tax @4%"";DataType:System.Decimal;TextAlign:RightCenter;TextAlignFixed:RightCenter;}" & vbTab & _
            "4{Width:59;Caption:""Discount"";}" & vbTab & _
            "5{Width:80;Caption:""Value @ 12.5%"";DataType:System.Decimal;TextAlign:RightCenter;TextAlignFixed:RightCenter;}" & vbTab & _
            "6{Width:72;Caption:""Tax @12.5%"";DataType:System.Decimal;TextAlign:RightCenter;TextAlignFixed:RightBottom;}" & vbTab & _
            "7{Width:72;Caption:""Total Value"";}" & vbTab & _
            "8{Width:75;Caption:""Total Tax"";}" & vbTab & _
            "9{Name:""head"";Caption:""Party"";DataType:System.String;TextAlign:LeftCenter;}" & vbTab
        Me.flex.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flex.Name = "flex"
        Me.flex.Rows.Count = 1
        Me.flex.ScrollTips = True
        Me.flex.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flex.Size = New System.Drawing.Size(520, 432)
        Me.flex.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{Font:Microsoft Sans Serif, 8.25pt;}" & vbTab & _
            "Fixed{BackColor:Control;ForeColor:ControlText;Border:Flat,1,ControlDark,Both;}" & vbTab & _
            "Highlight{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & _
            "Search{BackColor:Highlight;ForeColor:HighlightText;}" & vbTab & _
            "Frozen{BackColor:Beige;}" & vbTab & _
            "EmptyArea{BackColor:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & vbTab & _
            "GrandTotal{BackColor:Black;ForeColor:White;}" & vbTab & _
            "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & _
            "Subtotal1{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & _
            "Subtotal2{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & _
            "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & _
            "Subtotal4{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab & _
            "Subtotal5{BackColor:ControlDarkDark;ForeColor:White;}" & vbTab)
        Me.flex.TabIndex = 0
        '
        'Paneldetails
        '
        Me.Paneldetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left, System.Windows.Forms.AnchorStyles)
        Me.Paneldetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Paneldetails.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnexport, Me.opgsales_ret, Me.opgpurchase_ret, Me.opgsalesledger, Me.opgpurchaseledger, Me.lblstyle, Me.GroupBox1, Me.dte, Me.Label2, Me.dtb, Me.Label1, Me.btnextract})
        Me.Paneldetails.Location = New System.Drawing.Point(1, 16)
        Me.Paneldetails.Name = "Paneldetails"
        Me.Paneldetails.Size = New System.Drawing.Size(148, 432)
        Me.Paneldetails.TabIndex = 31
        '
        'lblstyle
        '
        Me.lblstyle.BackColor = System.Drawing.SystemColors.Control
        Me.lblstyle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblstyle.Location = New System.Drawing.Point(4, 256)
        Me.lblstyle.Name = "lblstyle"
        Me.lblstyle.Size = New System.Drawing.Size(136, 3)
        Me.lblstyle.TabIndex = 37
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbltoday})
        Me.GroupBox1.Location = New System.Drawing.Point(4, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(136, 64)
        Me.GroupBox1.TabIndex = 36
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
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 16)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "To"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "&Date"
        '
        'lbltophead
        '
        Me.lbltophead.BackColor = System.Drawing.Color.AntiqueWhite
        Me.lbltophead.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltophead.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltophead.Name = "lbltophead"
        Me.lbltophead.Size = New System.Drawing.Size(674, 16)
        Me.lbltophead.TabIndex = 32
        Me.lbltophead.Text = "VAT Report."
        '
        'frmvat_repo
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(674, 451)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lbltophead, Me.Panellist, Me.Paneldetails})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmvat_repo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Panellist.ResumeLayout(False)
        CType(Me.flex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Paneldetails.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents opgsalesledger As System.Windows.Forms.RadioButton
    Friend WithEvents opgpurchaseledger As System.Windows.Forms.RadioButton
    Friend WithEvents opgsales_ret As System.Windows.Forms.RadioButton
    Friend WithEvents opgpurchase_ret As System.Windows.Forms.RadioButton
    Friend WithEvents dtb As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnexport As System.Windows.Forms.Button
    Friend WithEvents dte As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panellist As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnextract As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lbltophead As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Paneldetails As System.Windows.Forms.Panel
    Friend WithEvents lbltoday As System.Windows.Forms.Label
    Friend WithEvents lblstyle As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
