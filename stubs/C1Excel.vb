' Stand-in for ComponentOne's C1.C1Excel (served by no registry here).
Namespace Global.C1.C1Excel
    Public Class C1XLBook
    End Class
End Namespace
