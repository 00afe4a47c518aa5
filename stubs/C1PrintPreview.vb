' Stand-in for ComponentOne's print preview control (served by no registry here): shows the pages
' of a C1PrintDocument one under another in a scrolling panel.
Namespace Global.C1.Win.C1PrintPreview
    Public Class C1PrintPreview
        Inherits System.Windows.Forms.Panel
        Private doc As C1.C1PrintDocument.C1PrintDocument
        Private Const Gap As Single = 20

        Public Sub New()
            AutoScroll = True
            DoubleBuffered = True
            BackColor = Color.Gray
        End Sub

        Public Property Document() As C1.C1PrintDocument.C1PrintDocument
            Get
                Return doc
            End Get
            Set(ByVal value As C1.C1PrintDocument.C1PrintDocument)
                doc = value
                AutoScrollMinSize = New Size(CInt(doc.PageWidth + 2 * Gap), CInt(doc.Pages.Count * (doc.PageHeight + Gap) + Gap))
                Invalidate()
            End Set
        End Property

        ' Scrolls to the top of the page.
        Public WriteOnly Property StartPage() As Integer
            Set(ByVal value As Integer)
                AutoScrollPosition = New Point(0, CInt(value * (doc.PageHeight + Gap)))
            End Set
        End Property

        Public Sub Print()
            doc.Print()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If doc Is Nothing Then Exit Sub
            Dim g As Graphics = e.Graphics
            g.TranslateTransform(AutoScrollPosition.X, AutoScrollPosition.Y)
            For i As Integer = 0 To doc.Pages.Count - 1
                Dim state As Drawing2D.GraphicsState = g.Save()
                g.TranslateTransform(Gap, Gap + i * (doc.PageHeight + Gap))
                g.FillRectangle(Brushes.White, 0, 0, doc.PageWidth, doc.PageHeight)
                doc.DrawPage(g, i)
                g.Restore(state)
            Next
        End Sub
    End Class
End Namespace
