' Stand-in for ComponentOne's C1.Win.C1FlexGrid grid control (served by no registry here).
Namespace Global.C1.Win.C1FlexGrid
    Public Class C1FlexGrid
        Inherits System.Windows.Forms.Control
        Public Event AfterEdit As RowColEventHandler
    End Class
    Public Delegate Sub RowColEventHandler(ByVal sender As Object, ByVal e As RowColEventArgs)
    Public Class RowColEventArgs
        Inherits EventArgs
    End Class
End Namespace
