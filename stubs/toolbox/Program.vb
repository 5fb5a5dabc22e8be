' Stand-in for the carbon model's toolbox program, which is not rebuilt here. Given a project file,
' it prints how many rows each of its tables holds, so that TIPSY-CBM's launch can be seen.
' --register makes it the installed model (the registry value that TIPSY-CBM reads to find the
' model's folder) and --unregister removes that value again.
Imports Microsoft.Win32
Imports Mono.Data.Sqlite

Module Program
    Private Const FileType As String = "CBM Project File"

    Function Main(ByVal args As String()) As Integer
        If args.Length <> 1 Then
            Console.Error.WriteLine("usage: toolbox.exe <project file> | --register | --unregister")
            Return 2
        End If
        Select Case args(0)
            Case "--register"
                Using key As RegistryKey = Registry.ClassesRoot.CreateSubKey(FileType & "\shell\open\command")
                    key.SetValue("", """" & Reflection.Assembly.GetEntryAssembly().Location & """ ""%1""")
                End Using
            Case "--unregister"
                Registry.ClassesRoot.DeleteSubKeyTree(FileType, False)
            Case Else
                PrintRowCounts(args(0))
        End Select
        Return 0
    End Function

    Private Sub PrintRowCounts(ByVal project As String)
        Console.WriteLine("CBM project: " & project)
        Using connection As New SqliteConnection("Data Source=" & project & ";FailIfMissing=True")
            connection.Open()
            Dim tables As New List(Of String)
            Using command As New SqliteCommand("SELECT name FROM sqlite_master WHERE type = 'table' ORDER BY name", connection)
                Using reader As SqliteDataReader = command.ExecuteReader()
                    While reader.Read()
                        tables.Add(reader.GetString(0))
                    End While
                End Using
            End Using
            For Each table As String In tables
                Using command As New SqliteCommand("SELECT COUNT(*) FROM [" & table & "]", connection)
                    Console.WriteLine(table & ": " & command.ExecuteScalar().ToString())
                End Using
            Next
        End Using
    End Sub
End Module
