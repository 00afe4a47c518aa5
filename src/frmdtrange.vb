''' <summary>
''' On load, presets a date range from the first of procedure.login_date's month up to that date
''' itself, and the close button just closes the form.
''' </summary>
Public Class frmdtrange

    Private Sub frmdtrange_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtfrom.Value = Format(CDate("01/" & procedure.login_date.Month & "/" & procedure.login_date.Year), "dd/MM/yyyy")
        dtto.Value = procedure.login_date
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub
End Class
