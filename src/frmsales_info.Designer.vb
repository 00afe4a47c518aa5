<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsales_info
    Inherits System.Windows.Forms.Form
End Class
