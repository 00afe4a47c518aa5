''' <summary>
''' Selection dialog that checks or unchecks every entry in one of two checked lists. It uses the
''' group list when that list is visible and the heads list otherwise. Both OK and Cancel simply
''' close the form.
''' </summary>
Public Class frmgledger_repo_select
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' OK performs the same close as Cancel, so nothing here tells the two outcomes apart.
    ''' </summary>
    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        Me.Close()
    End Sub

    Private Sub btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancel.Click

        Me.Close()
    End Sub

    Private Sub btnselectall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselectall.Click
        Dim i As Integer

        ' Whether lstgroup is visible decides the target: if it is hidden, every lstheads item is
        ' checked, and if it is visible, every lstgroup item is. With zero items, Count - 1 is -1
        ' and the loop body never runs.
        If lstgroup.Visible = False Then
            For i = 0 To lstheads.Items.Count - 1
                lstheads.SetItemChecked(i, True)
            Next i
        Else
            For i = 0 To lstgroup.Items.Count - 1
                lstgroup.SetItemChecked(i, True)
            Next i
        End If
    End Sub

    Private Sub btnclearall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclearall.Click
        Dim i As Integer

        ' This uses the same branch test as select-all, so both buttons always act on the same
        ' list.
        If lstgroup.Visible = False Then
            For i = 0 To lstheads.Items.Count - 1
                lstheads.SetItemChecked(i, False)
            Next i
        Else
            For i = 0 To lstgroup.Items.Count - 1
                lstgroup.SetItemChecked(i, False)
            Next i
        End If
    End Sub

    Private Sub frmgledger_repo_select_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
