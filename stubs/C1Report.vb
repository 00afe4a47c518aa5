' Stand-in for ComponentOne's C1.Win.C1Report (served by no registry here): a plain renderer.
' Load finds <Report name="..."> in a definition file (account.xml, inventory.xml, voucher.xml);
' Render runs its queries on DataSource.ConnectionString and lays out, in order, its blocks:
'   <Text>line</Text>                      a centred bold line
'   <Fields query="..."><Field name caption format/></Fields>
'                                          fields of the query's first row, one centred line each
'   <Table query="..."><Column name caption width format align zero/></Table>
'                                          a heading row, then one row per record
'   <Total query="..." caption="...">      the first row of the query under the last table's columns
' format is a VB Format string; align="right"; zero="blank" leaves a 0 out.
Imports System.Data.OleDb

Namespace Global.C1.Win.C1Report
    Public Class DataSource
        Public ConnectionString As String = ""
    End Class

    Public Class C1Report
        Inherits System.ComponentModel.Component
        Public ReadOnly DataSource As New DataSource
        Public ReadOnly Document As New C1.C1PrintDocument.C1PrintDocument
        Private def As Xml.XmlElement

        Public Sub Load(ByVal fileName As String, ByVal reportName As String)
            Dim x As New Xml.XmlDocument
            Using s As IO.Stream = IO.File.OpenRead(fileName)
                x.Load(s)
            End Using
            def = Nothing
            For Each r As Xml.XmlElement In x.DocumentElement.SelectNodes("Report")
                If r.GetAttribute("name") = reportName Then def = r
            Next
            If def Is Nothing Then Throw New ArgumentException("Report " & reportName & " is not in " & fileName)
        End Sub

        Public Sub Render()
            Dim bold As New Font(Document.Style.Font, FontStyle.Bold)
            Dim cols As Xml.XmlNodeList = Nothing
            Dim cn As New OleDbConnection(DataSource.ConnectionString)
            cn.Open()
            Document.StartDoc()
            For Each el As Xml.XmlElement In def.SelectNodes("*")
                Dim dr As OleDbDataReader = Nothing
                If el.HasAttribute("query") Then dr = New OleDbCommand(el.GetAttribute("query"), cn).ExecuteReader()
                Select Case el.Name
                    Case "Text"
                        Document.RenderRow(New String() {el.InnerText}, New Single() {1}, New C1PrintDocument.AlignHorzEnum() {C1PrintDocument.AlignHorzEnum.Center}, bold, False)
                    Case "Fields"
                        If dr.Read Then
                            For Each f As Xml.XmlElement In el.SelectNodes("Field")
                                Dim t As String = Cell(dr, f)
                                If t <> "" Then Document.RenderRow(New String() {Trim(f.GetAttribute("caption") & " " & t)}, New Single() {1}, New C1PrintDocument.AlignHorzEnum() {C1PrintDocument.AlignHorzEnum.Center}, Document.Style.Font, False)
                            Next
                        End If
                    Case "Table"
                        cols = el.SelectNodes("Column")
                        Dim texts(cols.Count - 1) As String
                        For i As Integer = 0 To cols.Count - 1
                            texts(i) = CType(cols(i), Xml.XmlElement).GetAttribute("caption")
                        Next
                        Document.RenderRow(texts, Widths(cols), Aligns(cols), bold, True)
                        Do While dr.Read
                            Document.RenderRow(RowTexts(dr, cols, ""), Widths(cols), Aligns(cols), Document.Style.Font, False)
                        Loop
                    Case "Total"
                        If dr.Read Then Document.RenderRow(RowTexts(dr, cols, el.GetAttribute("caption")), Widths(cols), Aligns(cols), bold, False)
                End Select
                If dr IsNot Nothing Then dr.Close()
            Next
            Document.EndDoc()
            cn.Close()
        End Sub

        ' The value of the element's field, formatted; "" for a field the query does not give.
        Private Shared Function Cell(ByVal dr As OleDbDataReader, ByVal f As Xml.XmlElement) As String
            Dim v As Object
            Try
                v = dr(f.GetAttribute("name"))
            Catch ex As Exception
                Return ""
            End Try
            If IsDBNull(v) OrElse v Is Nothing Then Return ""
            If f.GetAttribute("zero") = "blank" AndAlso IsNumeric(v) AndAlso Val(v) = 0 Then Return ""
            If TypeOf v Is Date Then Return CDate(v).ToShortDateString
            If f.HasAttribute("format") AndAlso IsNumeric(v) Then Return Format(CDec(v), f.GetAttribute("format"))
            Return CStr(v)
        End Function

        Private Shared Function RowTexts(ByVal dr As OleDbDataReader, ByVal cols As Xml.XmlNodeList, ByVal caption As String) As String()
            Dim texts(cols.Count - 1) As String
            For i As Integer = 0 To cols.Count - 1
                texts(i) = Cell(dr, CType(cols(i), Xml.XmlElement))
            Next
            If caption <> "" Then texts(0) = caption
            Return texts
        End Function

        Private Shared Function Widths(ByVal cols As Xml.XmlNodeList) As Single()
            Dim w(cols.Count - 1) As Single
            For i As Integer = 0 To cols.Count - 1
                w(i) = Val(CType(cols(i), Xml.XmlElement).GetAttribute("width"))
            Next
            Return w
        End Function

        Private Shared Function Aligns(ByVal cols As Xml.XmlNodeList) As C1PrintDocument.AlignHorzEnum()
            Dim a(cols.Count - 1) As C1PrintDocument.AlignHorzEnum
            For i As Integer = 0 To cols.Count - 1
                If CType(cols(i), Xml.XmlElement).GetAttribute("align") = "right" Then a(i) = C1PrintDocument.AlignHorzEnum.Far
            Next
            Return a
        End Function
    End Class
End Namespace
