Public Class frmStatus

    ''' <summary>
    ''' Shows the window with the message; the caller's work then holds the thread until it calls
    ''' Close or Dispose, so the window is painted here first.
    ''' </summary>
    Public Overloads Sub Show(ByVal message As String)
        lblmessage.Text = message
        Me.Show()
        Application.DoEvents()
    End Sub
End Class
