' Stand-in for ComponentOne's C1.C1Excel (served by no registry here), handing on to NPOI.
Imports NPOI.SS.UserModel

Namespace Global.C1.C1Excel
    Public Class C1XLBook
        ''' <summary>
        ''' A new book here has no sheet, so Sheets(0) fails until Load is called. A new C1XLBook
        ''' starts with one empty sheet.
        ''' </summary>
        Friend Book As IWorkbook = New NPOI.HSSF.UserModel.HSSFWorkbook()

        Public Sub Load(ByVal fileName As String)
            Using fs As IO.Stream = IO.File.OpenRead(fileName)
                Book = WorkbookFactory.Create(fs)
            End Using
        End Sub

        Public Sub Save(ByVal fileName As String)
            Using fs As IO.Stream = IO.File.Create(fileName)
                Book.Write(fs)
            End Using
        End Sub

        Public ReadOnly Property Sheets(ByVal index As Integer) As XLSheet
            Get
                Return New XLSheet(Book.GetSheetAt(index))
            End Get
        End Property
    End Class

    Public Class XLSheet
        Private sheet As ISheet

        Friend Sub New(ByVal sheet As ISheet)
            Me.sheet = sheet
        End Sub

        ' Gives the cell, making it when the sheet has none there yet.
        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal col As Integer) As XLCell
            Get
                Dim r As IRow = If(sheet.GetRow(row), sheet.CreateRow(row))
                Return New XLCell(If(r.GetCell(col), r.CreateCell(col)))
            End Get
        End Property
    End Class

    Public Class XLCell
        Private cell As ICell

        Friend Sub New(ByVal cell As ICell)
            Me.cell = cell
        End Sub

        Public Property Value() As Object
            Get
                Dim t As CellType = cell.CellType
                If t = CellType.Formula Then t = cell.CachedFormulaResultType
                Select Case t
                    Case CellType.String : Return cell.StringCellValue
                    Case CellType.Numeric : Return cell.NumericCellValue
                    Case CellType.Boolean : Return cell.BooleanCellValue
                End Select
                Return Nothing
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse IsDBNull(value) Then
                    cell.SetBlank()
                ElseIf TypeOf value Is String Then
                    cell.SetCellValue(CStr(value))
                ElseIf TypeOf value Is Boolean Then
                    cell.SetCellValue(CBool(value))
                ElseIf TypeOf value Is Date Then
                    cell.SetCellValue(CDate(value))
                Else
                    cell.SetCellValue(CDbl(value))
                End If
            End Set
        End Property
    End Class
End Namespace
