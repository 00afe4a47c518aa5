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
End Class
