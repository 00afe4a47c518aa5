''' <summary>
''' Hub form that opens the unit, stock group and item detail dialogs. Each dialog can be opened
''' from its button or from a menu entry that forwards to that button's handler. The form also shows
''' today's date whenever it is entered or activated.
''' </summary>
Public Class frminventry_info
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Each dialog is owned by this form and shown modally, so this handler waits until the dialog
    ''' closes. Dispose is then needed because a form shown with ShowDialog is hidden, not disposed,
    ''' when it closes.
    ''' </summary>
    Private Sub btnunit_of_measure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnunit_of_measure.Click
        Dim opf As New frmItem_unit
        opf.Owner = Me
        opf.ShowDialog()
        opf.Dispose()
    End Sub


    Private Sub btnstock_groups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnstock_groups.Click
        Dim opf As New frmItem_groups
        opf.Owner = Me
        opf.ShowDialog()
        opf.Dispose()
    End Sub


    Private Sub btnitem_details_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnitem_details.Click
        Dim opf As New frmItem_details
        opf.Owner = Me
        opf.ShowDialog()
        opf.Dispose()
    End Sub

    ''' <summary>
    ''' Menu entries reuse the button handlers and pass the same sender and arguments, so both paths
    ''' open the dialog the same way.
    ''' </summary>
    Private Sub Menustock_group_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menustock_group.Click
        btnstock_groups_Click(sender, e)
    End Sub

    Private Sub Menuitem_details_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuitem_details.Click
        btnitem_details_Click(sender, e)
    End Sub

    Private Sub Menuunit_measure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuunit_measure.Click
        btnunit_of_measure_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Handling Activated as well as Enter refreshes the date when focus returns from a closed
    ''' dialog. The label therefore stays current if the day changes while this form remains open.
    ''' </summary>
    Private Sub frminventry_info_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter, MyBase.Activated
        lbltoday.Text = Format(Now(), "Long Date")
    End Sub

End Class
