Partial Class frmfinditem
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
    Friend WithEvents flex_grd As C1.Win.C1FlexGrid.C1FlexGrid

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.flex_grd = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.cmbgpname = New System.Windows.Forms.ComboBox
        CType(Me.flex_grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'flex_grd
        '
        Me.flex_grd.AllowEditing = False
        Me.flex_grd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.flex_grd.AutoSearch = C1.Win.C1FlexGrid.AutoSearchEnum.FromCursor
        Me.flex_grd.BackColor = System.Drawing.Color.White
        Me.flex_grd.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.flex_grd.ColumnInfo = "2,0,0,0,0,85,Columns:0{Width:198;Name:""Item"";Caption:""Item"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Width:94;Caption:""Group""" & _
            ";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.flex_grd.ExtendLastCol = True
        Me.flex_grd.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flex_grd.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.flex_grd.Location = New System.Drawing.Point(0, 24)
        Me.flex_grd.Name = "flex_grd"
        Me.flex_grd.Rows.Count = 1
        Me.flex_grd.ScrollTips = True
        Me.flex_grd.ShowCellLabels = True
        Me.flex_grd.Size = New System.Drawing.Size(312, 248)
        Me.flex_grd.Styles = New C1.Win.C1FlexGrid.CellStyleCollection("Normal{BackColor:White;ForeColor:DarkSlateGray;Border:Flat,1,DarkGray,Both;}" & _
                Global.Microsoft.VisualBasic.ChrW(9) & "Alternate{BackColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Fixed{Font:" & _
                "Microsoft Sans Serif, 8.25pt, style=Bold;BackColor:ActiveBorder;ForeColor:Black" & _
                ";Border:None,1,Black,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Highlight{BackColor:DarkSeaGreen;ForeC" & _
                "olor:Black;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Search{BackColor:Highlight;ForeColor:HighlightText;}" & _
                Global.Microsoft.VisualBasic.ChrW(9) & "Frozen{BackColor:Beige;}" & Global.Microsoft.VisualBasic.ChrW(9) & "EmptyArea{Back" & _
                "Color:AppWorkspace;Border:Flat,1,ControlDarkDark,Both;}" & Global.Microsoft.VisualBasic.ChrW(9) & "GrandTotal{BackColor:Black" & _
                ";ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal0{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtot" & _
                "al1{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal2{BackColor:ControlDarkD" & _
                "ark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal3{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtota" & _
                "l4{BackColor:ControlDarkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "Subtotal5{BackColor:ControlD" & _
                "arkDark;ForeColor:White;}" & Global.Microsoft.VisualBasic.ChrW(9) & "")
        Me.flex_grd.TabIndex = 0
        '
        'cmbgpname
        '
        Me.cmbgpname.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmbgpname.MaxDropDownItems = 10
        Me.cmbgpname.Name = "cmbgpname"
        Me.cmbgpname.Size = New System.Drawing.Size(312, 21)
        Me.cmbgpname.TabIndex = 1
        '
        'frmfinditem
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(312, 272)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmbgpname, Me.flex_grd})
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmfinditem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Search Item"
        Me.TopMost = True
        CType(Me.flex_grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbgpname As System.Windows.Forms.ComboBox
End Class
