' Lists the companies stored in the config database's company table in a grid and lets the user
' open, create or delete one. load_company fills the grid on load and again whenever the
' existing-files filter is toggled. Double-click, Enter and the Open menu all go through
' flexgrid_DoubleClick, which puts column 1 of the current row into the shared capfile_location
' and closes the form only when open_company succeeds. The autoload checkbox rewrites autoload.ini
' and keeps that file's first two lines.
Imports System.Data.OleDb
Imports System
Imports System.IO
Public Class frmstartup
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub btnopen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnopen.Click
        ' The form closes only on a True result, so a cancelled or failed open leaves the list on
        ' screen.
        If open_company_file() Then
            Me.Close()
        End If
    End Sub

    Private Sub Menuclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuclose.Click
        End
    End Sub

    Private Sub frmstartup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_company()
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        End
    End Sub

    Private Sub Menuopencompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuopencompany.Click
        ' Menu items reuse the button handlers, so both routes behave the same.
        btnopen_Click(sender, e)
    End Sub

    Private Sub Menunewcompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menunewcompany.Click
        btnNew_Click(sender, e)
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If Create_Company() Then
            ' Opens whatever capfile_location holds once Create_Company returns True; if either
            ' step returns False the form stays open.
            If open_company(capfile_location) Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub chkstartup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkstartup.Click
        Dim objReader As StreamReader
        ' Three slots, indexes 0 to 2, one for each line read from the file.
        Dim objData(2) As Object
        ' Create the reader.
        If File.Exists(Application.StartupPath & "\autoload.ini") Then
            objReader = File.OpenText(Application.StartupPath & "\autoload.ini")
            ' Assign the data.
            objData(0) = objReader.ReadLine
            objData(1) = objReader.ReadLine
            objData(2) = objReader.ReadLine
            ' Close the file.
            objReader.Close()
        End If
        ' Delete existing file.
        File.Delete(Application.StartupPath & "\autoload.ini")
        ' Build the file.
        Dim writer As StreamWriter
        writer = File.CreateText(Application.StartupPath & "\autoload.ini")
        ' Only the first two saved lines are written back. If the file was missing or shorter,
        ' those slots are Nothing and empty lines are written.
        writer.WriteLine(objData(0))
        writer.WriteLine(objData(1))
        ' The third line is written only while checked, so unchecking drops it from the rebuilt
        ' file.
        If chkstartup.Checked Then
            writer.WriteLine("True")
        End If

        writer.Flush()
        writer.Close()

    End Sub

    Private Sub flexgrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles flexgrid.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            ' Enter acts like a double-click and opens the selected company.
            flexgrid_DoubleClick(sender, e)
        End If
    End Sub
    Sub load_company()
        Dim strcompanyname As String = ""
        Dim strCapfileLoc As String = ""
        ' The shared path is reset before the list is rebuilt.
        capfile_location = ""
        ' Keeps only row 0, the header, so each reload starts empty and new rows are found at
        ' Rows.Count - 1.
        flexgrid.Rows.Count = 1
        ' Without config.ini nothing is queried and the grid stays with its header only.
        If File.Exists(Application.StartupPath & "\config.ini") Then
            Dim dta As New DBhandle(configstring)
            Dim objdreader As OleDbDataReader = dta.selectsql("select * from company")
            Try
                Do While objdreader.Read
                    If Not IsDBNull(objdreader.Item("name")) Then
                        strcompanyname = objdreader.Item("name")
                    Else
                        strcompanyname = ""
                    End If
                    If Not IsDBNull(objdreader.Item("path")) Then
                        strCapfileLoc = objdreader.Item("path")
                    Else
                        strCapfileLoc = ""
                    End If
                    ' With the filter off, missing files are listed as well; a row without a path has
                    ' no file to give a time.
                    If chkshowexistfiles.Checked = False Then
                        Dim fi As System.IO.FileInfo = Nothing
                        If Trim(strCapfileLoc).Length > 0 Then fi = New System.IO.FileInfo(Trim(strCapfileLoc))
                        flexgrid.Rows.Add()
                        flexgrid.Item(flexgrid.Rows.Count - 1, 0) = strcompanyname
                        flexgrid.Item(flexgrid.Rows.Count - 1, 1) = strCapfileLoc
                        If fi IsNot Nothing Then flexgrid.Item(flexgrid.Rows.Count - 1, 2) = fi.LastAccessTime
                        fi = Nothing
                    Else
                        ' The path is trimmed for the check but stored untrimmed, so the open trims
                        ' column 1 again.
                        If File.Exists(Trim(strCapfileLoc)) Then
                            Dim fi As System.IO.FileInfo = New System.IO.FileInfo(Trim(strCapfileLoc))
                            flexgrid.Rows.Add()
                            flexgrid.Item(flexgrid.Rows.Count - 1, 0) = strcompanyname
                            flexgrid.Item(flexgrid.Rows.Count - 1, 1) = strCapfileLoc
                            flexgrid.Item(flexgrid.Rows.Count - 1, 2) = fi.LastAccessTime
                            fi = Nothing
                        End If
                    End If
                Loop
            Finally
                ' Finally closes the reader even when a cell read or a FileInfo call throws
                ' partway through the loop.
                objdreader.Close()
            End Try
            objdreader = Nothing
            dta = Nothing
            ' More than one row means at least one company was listed, so the grid takes focus for
            ' keyboard selection.
            If flexgrid.Rows.Count > 1 Then
                flexgrid.Focus()
            End If
        End If
    End Sub

    Private Sub chkshowexistfiles_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkshowexistfiles.CheckedChanged
        ' Rebuilds the list so the filter takes effect at once.
        load_company()
    End Sub

    Private Sub flexgrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles flexgrid.DoubleClick
        ' Row -1 means nothing is selected.
        If flexgrid.Row = -1 Then
            Exit Sub
        End If
        ' Set before the existence check, so a missing file still leaves capfile_location holding
        ' the failed path.
        capfile_location = Trim(flexgrid.Item(flexgrid.Row, 1))
        If File.Exists(capfile_location) Then
            If open_company(capfile_location) Then
                Me.Close()
            Else
                Exit Sub
            End If
        Else
            ' The trimmed path is shown so the user can see which file was looked for.
            MsgBox("Company File Not Found " & vbCr & "File - " & capfile_location, MsgBoxStyle.Exclamation, "Unable to Open Company")
            Exit Sub
        End If
    End Sub

    Private Sub Menuopen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuopen.Click
        flexgrid_DoubleClick(sender, e)
    End Sub

    Private Sub Menudelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menudelete.Click
        If flexgrid.Row = -1 Then
            Exit Sub
        End If
        ' When config.ini is read-only, the delete does nothing and gives no message.
        If file_is_readonly(Application.StartupPath & "\config.ini") Then
            Exit Sub
        End If

        Dim dta As New DBhandle(configstring)
        ' Single quotes are doubled so the path stays inside the SQL literal; the path is matched as
        ' stored, spaces and all.
        dta.executenonquery("delete * from company where path = '" & Replace(flexgrid.Item(flexgrid.Row, 1), "'", "''") & "'")
        dta = Nothing
        ' Every company row with the same stored path is deleted together, and the grid is rebuilt
        ' to match the table.
        load_company()
    End Sub
End Class
