' Stand-in for ComponentOne's C1.C1Zip (served by no registry here), handing on to SharpZipLib.
Imports ICSharpCode.SharpZipLib.Zip

Namespace Global.C1.C1Zip
    ''' <summary>
    ''' Imitates C1Zip over SharpZipLib: Add and Extract each reopen the file last given to Open or
    ''' Create, and CompressionLevel only chooses stored for NoCompression and deflated otherwise,
    ''' so BestSpeed and BestCompression change nothing here, unlike C1Zip.
    ''' </summary>
    Public Enum CompressionLevelEnum
        DefaultCompression = -1
        NoCompression = 0
        BestSpeed = 1
        BestCompression = 9
    End Enum

    Public Class C1ZipFile
        Friend FileName As String
        Public Password As String = ""
        Public CompressionLevel As CompressionLevelEnum = CompressionLevelEnum.DefaultCompression
        Public ReadOnly Entries As C1ZipEntryCollection

        Public Sub New()
            Entries = New C1ZipEntryCollection(Me)
        End Sub

        ' Writes a new empty zip file and opens it.
        Public Sub Create(ByVal fileName As String)
            Using z As ZipFile = ZipFile.Create(fileName)
                z.BeginUpdate()
                z.CommitUpdate()
            End Using
            Open(fileName)
        End Sub

        Public Sub Open(ByVal fileName As String)
            Me.FileName = fileName
        End Sub

        Public Sub Close()
            FileName = Nothing
        End Sub

        Public Shared Function IsZipFile(ByVal fileName As String) As Boolean
            Try
                Using z As New ZipFile(fileName)
                    Return True
                End Using
            Catch ex As Exception
                Return False
            End Try
        End Function

        Friend Function OpenZip() As ZipFile
            Dim z As New ZipFile(FileName)
            If Password <> "" Then z.Password = Password
            Return z
        End Function
    End Class

    Public Class C1ZipEntryCollection
        Private owner As C1ZipFile

        Friend Sub New(ByVal owner As C1ZipFile)
            Me.owner = owner
        End Sub

        ' Adds a file under its name without folders, as C1Zip does.
        Public Sub Add(ByVal fileName As String)
            Dim name As String = New IO.FileInfo(fileName).Name
            Using z As ZipFile = owner.OpenZip()
                z.BeginUpdate()
                z.Add(New StaticDiskDataSource(fileName), name, If(owner.CompressionLevel = CompressionLevelEnum.NoCompression, CompressionMethod.Stored, CompressionMethod.Deflated))
                z.CommitUpdate()
            End Using
        End Sub

        Public Sub Extract(ByVal entryName As String, ByVal destFileName As String)
            Using z As ZipFile = owner.OpenZip()
                Dim en As ZipEntry = z.GetEntry(entryName)
                If en Is Nothing Then Throw New IO.FileNotFoundException("No entry " & entryName & " in the zip file")
                Using s As IO.Stream = z.GetInputStream(en), f As IO.Stream = IO.File.Create(destFileName)
                    s.CopyTo(f)
                End Using
            End Using
        End Sub
    End Class
End Namespace
