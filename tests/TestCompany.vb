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
End Module
