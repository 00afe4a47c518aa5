' Stand-in for ComponentOne's C1.C1PrintDocument (served by no registry here): a plain document
' that lays text blocks and table rows out on A4 pages (units of 1/96 inch, screen pixels) and
' prints them.
Namespace Global.C1.C1PrintDocument
    Public Enum AlignHorzEnum
        Near
        Center
        Far
    End Enum

    Public Enum AlignVertEnum
        Top
        Center
        Bottom
    End Enum

    Public Class C1DocStyle
        Public TextAlignHorz As AlignHorzEnum = AlignHorzEnum.Near
        Public TextAlignVert As AlignVertEnum = AlignVertEnum.Top
        Public Font As Font = New Font("Tahoma", 10)
    End Class

    Public Class RenderText
        Public Text As String = ""
        Public ReadOnly Style As New C1DocStyle
    End Class

    Public Class C1DocHeaderFooter
        Public ReadOnly RenderText As New RenderText
        Public ReadOnly Style As New C1DocStyle
        Public Height As Single

        ' A height such as "5mm".
        Public WriteOnly Property HeightStr() As String
            Set(ByVal value As String)
                ' Val keeps only the leading number and always reads it as millimetres, so "1in"
                ' gives 1 mm in this stub, unlike ComponentOne, which reads the unit given.
                Height = Val(value) * 96 / 25.4
            End Set
        End Property
    End Class

    ' One piece of text placed on a page; Rule draws a line under it.
    Public Class DocItem
        Public Text As String
        Public Bounds As RectangleF
        Public Font As Font
        Public Align As AlignHorzEnum
        Public Rule As Boolean
    End Class

    Public Class C1PrintDocument
        Inherits System.Drawing.Printing.PrintDocument
        Public ReadOnly Style As New C1DocStyle
        Public ReadOnly PageHeader As New C1DocHeaderFooter
        Public ReadOnly PageFooter As New C1DocHeaderFooter
        Public ReadOnly Pages As New List(Of List(Of DocItem))
        Public ReadOnly PageWidth As Single = 794
        Public ReadOnly PageHeight As Single = 1123
        Public ReadOnly Margin As Single = 48
        Private y As Single
        Private printIndex As Integer
        Private Shared measure As Graphics

        Public Sub StartDoc()
            Pages.Clear()
            NewPage()
        End Sub

        ''' <summary>
        ''' Empty in this stub, because rows are placed on pages as they are rendered, whereas
        ''' ComponentOne's EndDoc is where document generation is completed.
        ''' </summary>
        Public Sub EndDoc()
        End Sub

        Private Sub NewPage()
            Pages.Add(New List(Of DocItem))
            y = Margin + PageHeader.Height
        End Sub

        Public Sub RenderBlockText(ByVal text As String)
            RenderRow(New String() {text}, New Single() {1}, New AlignHorzEnum() {Style.TextAlignHorz}, Style.Font, False)
        End Sub

        ' The grid's visible columns, widths in proportion to the grid's, each row in the row's font.
        Public Sub RenderBlockC1Printable(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid)
            Dim cols As New List(Of Integer)
            Dim widths As New List(Of Single)
            For c As Integer = 0 To grid.Cols.Count - 1
                If grid.Cols(c).Visible Then
                    cols.Add(c)
                    widths.Add(If(grid.Cols(c).Width > 0, grid.Cols(c).Width, 100))
                End If
            Next
            For r As Integer = 0 To grid.Rows.Count - 1
                Dim texts(cols.Count - 1) As String
                Dim aligns(cols.Count - 1) As AlignHorzEnum
                For i As Integer = 0 To cols.Count - 1
                    texts(i) = grid.GetDataDisplay(r, cols(i))
                    aligns(i) = If(IsNumeric(texts(i)), AlignHorzEnum.Far, AlignHorzEnum.Near)
                Next
                Dim font As Font = Style.Font
                If grid.Rows(r).Style IsNot Nothing AndAlso grid.Rows(r).Style.Font IsNot Nothing Then font = grid.Rows(r).Style.Font
                RenderRow(texts, widths.ToArray, aligns, font, r = 0)
            Next
        End Sub

        ' Lays out one row of cells across the page, the widths being shares of the page width;
        ' starts a new page when the row does not fit.
        Friend Sub RenderRow(ByVal texts() As String, ByVal widths() As Single, ByVal aligns() As AlignHorzEnum, ByVal font As Font, ByVal rule As Boolean)
            If measure Is Nothing Then
                measure = Graphics.FromImage(New Bitmap(1, 1))
            End If
            Dim total As Single = 0
            For Each w As Single In widths
                total += w
            Next
            Dim cw(widths.Length - 1) As Single
            Dim h As Single = font.GetHeight(measure)
            For i As Integer = 0 To widths.Length - 1
                cw(i) = (PageWidth - 2 * Margin) * widths(i) / total
                h = Math.Max(h, measure.MeasureString(texts(i) & "", font, CInt(cw(i))).Height)
            Next
            If y + h > PageHeight - Margin - PageFooter.Height AndAlso Pages(Pages.Count - 1).Count > 0 Then NewPage()
            Dim x As Single = Margin
            For i As Integer = 0 To widths.Length - 1
                Pages(Pages.Count - 1).Add(New DocItem With {.Text = texts(i) & "", .Bounds = New RectangleF(x, y, cw(i), h), .Font = font, .Align = aligns(i), .Rule = rule})
                x += cw(i)
            Next
            y += h
        End Sub

        ' Draws page index with its header; g is in units of 1/96 inch.
        Public Sub DrawPage(ByVal g As Graphics, ByVal index As Integer)
            ' Only the header is drawn in this stub; PageFooter's text is never drawn, and its
            ' Height only keeps rows clear of the bottom margin, unlike ComponentOne, which
            ' renders a page footer.
            Dim sf As New StringFormat
            If PageHeader.Height > 0 AndAlso PageHeader.RenderText.Text <> "" Then
                Dim t As String = PageHeader.RenderText.Text.Replace("[@@PageNo@@]", CStr(index + 1)).Replace("[@@PageCount@@]", CStr(Pages.Count))
                sf.Alignment = Aligned(PageHeader.RenderText.Style.TextAlignHorz)
                sf.LineAlignment = CType(PageHeader.RenderText.Style.TextAlignVert, StringAlignment)
                g.DrawString(t, PageHeader.Style.Font, Brushes.Black, New RectangleF(Margin, Margin, PageWidth - 2 * Margin, PageHeader.Height), sf)
            End If
            sf.LineAlignment = StringAlignment.Near
            For Each it As DocItem In Pages(index)
                sf.Alignment = Aligned(it.Align)
                g.DrawString(it.Text, it.Font, Brushes.Black, it.Bounds, sf)
                If it.Rule Then g.DrawLine(Pens.Black, it.Bounds.Left, it.Bounds.Bottom, it.Bounds.Right, it.Bounds.Bottom)
            Next
        End Sub

        Private Shared Function Aligned(ByVal a As AlignHorzEnum) As StringAlignment
            Return CType(a, StringAlignment)
        End Function

        Protected Overrides Sub OnBeginPrint(ByVal e As System.Drawing.Printing.PrintEventArgs)
            MyBase.OnBeginPrint(e)
            printIndex = 0
        End Sub

        Protected Overrides Sub OnPrintPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            ' Points, 72 an inch: Mono's printer graphics place text by the page unit and not by DpiX.
            e.Graphics.PageUnit = GraphicsUnit.Point
            e.Graphics.ScaleTransform(72 / 96, 72 / 96)
            DrawPage(e.Graphics, printIndex)
            printIndex += 1
            e.HasMorePages = printIndex < Pages.Count
        End Sub
    End Class
End Namespace
