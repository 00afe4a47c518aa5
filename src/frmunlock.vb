Public Class frmunlock
    ''' <summary>
    ''' The company name that the registration file must carry; callers set it before ShowDialog.
    ''' </summary>
    Public company As String = ""

    Private Sub frmunlock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblcompany.Text = company
    End Sub

    Private Sub btnregister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnregister.Click
        procedure.company_register(company)
    End Sub
End Class
