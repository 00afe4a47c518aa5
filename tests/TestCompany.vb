Imports System.Linq
Imports System.Reflection
Imports System.IO
Imports Accounting

' The tests share module procedure's company and dates, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Makes a company from the template that the build writes next to the program (copied under a
''' .cap name, as Create_Company does) and points module procedure at it, with fresh copies of
''' config.ini and REPORTS.MDB.
''' </summary>
Public Module TestCompany
    ''' <summary>
    ''' Mono's file dialog opens the folder it showed last, kept in ~/.mono/mwf_config, and hangs
    ''' when that folder is gone, so the tests' file dialogs start without it.
    ''' </summary>
    Sub New()
        Dim config As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), ".mono", "mwf_config")
        If File.Exists(config) Then File.Delete(config)
    End Sub

    ''' <summary>The program's build output: tests/bin/CONFIG/net48 -> src/bin/CONFIG/net48.</summary>
    Public ReadOnly Property ProgramFolder As String
        Get
            Dim net48 As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
            Return Path.Combine(net48.Parent.Parent.Parent.Parent.FullName, "src", "bin", net48.Parent.Name, "net48")
        End Get
    End Property

    Private Function CopyOf(ByVal file As String, ByVal extension As String) As String
        Dim copy As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & extension)
        IO.File.Copy(Path.Combine(ProgramFolder, file), copy)
        Return copy
    End Function

    ''' <summary>A new company file for the year from 1 April 2024, logged in on 10 June 2024.</summary>
    Public Function NewCompany() As String
        procedure.capfile_location = CopyOf("accounting.dll", ".cap")
        procedure.configstring = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & CopyOf("config.ini", ".ini")
        procedure.cinistring = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & CopyOf("REPORTS.MDB", ".mdb")
        procedure.fyear = New Date(2024, 4, 1)
        procedure.login_date = New Date(2024, 6, 10)
        procedure.dstask = New taskschema
        Return procedure.capfile_location
    End Function

    ''' <summary>Runs a form's private handler as its control would, raising what the handler raises.</summary>
    Public Sub Click(ByVal target As Object, ByVal handler As String)
        Try
            target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, New Object() {target, EventArgs.Empty})
        Catch ex As TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub

    ''' <summary>
    ''' Drops down the copy of a form's menu that Mono's main window shows (made once, as the form
    ''' opened) and returns its item at index.
    ''' </summary>
    Public Function Dropped(ByVal copy As MenuItem, ByVal index As Integer) As MenuItem
        GetType(MenuItem).GetMethod("OnPopup", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(copy, New Object() {EventArgs.Empty})
        Return copy.MenuItems(index)
    End Function

    ''' <summary>
    ''' Types the text into the control as the keyboard does (Shift held for capitals), then Enter,
    ''' whose key-up goes to the control that the form's Enter moves on to.
    ''' </summary>
    Public Sub Typed(ByVal target As Control, ByVal text As String)
        For Each ch As Char In text
            If Char.IsUpper(ch) Then Key(target, &H100, Keys.ShiftKey)
            Key(target, &H100, AscW(Char.ToUpper(ch)))
            Key(target, &H102, AscW(ch))
            Key(target, &H101, AscW(Char.ToUpper(ch)))
            If Char.IsUpper(ch) Then Key(target, &H101, Keys.ShiftKey)
        Next
        Key(target, &H100, Keys.Enter)
        Key(target, &H102, AscW(ControlChars.Cr))
    End Sub

    ''' <summary>One key message (WM_KEYDOWN, WM_CHAR, WM_KEYUP) through the control's WndProc.</summary>
    Private Sub Key(ByVal target As Control, ByVal msg As Integer, ByVal code As Integer)
        GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {Message.Create(target.Handle, msg, New IntPtr(code), IntPtr.Zero)})
    End Sub

    ''' <summary>
    ''' Runs the action while a timer answers every modal window it opens (MsgBox, ShowDialog) with
    ''' the result; returns the names and captions of the windows answered.
    ''' </summary>
    Public Function Answering(ByVal result As DialogResult, ByVal action As Action) As List(Of String)
        Return Answering(Sub(f) f.DialogResult = result, action)
    End Function

    Public Function Answering(ByVal answer As Action(Of Form), ByVal action As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 30}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                   If f.Modal AndAlso f.Visible Then
                                       seen.Add(f.Name & ":" & f.Text)
                                       answer(f)
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
        End Try
        Return seen
    End Function
End Module
