' Stand-in for the CBMSIT library's database object: runs the program's Access SQL on an SQLite
' file through Mono.Data.Sqlite.
Imports Mono.Data.Sqlite

Namespace Controllers
    Public Class CBMDBObject
        Private ReadOnly path As String

        Public Sub New(ByVal path As String)
            Me.path = path
        End Sub

        ''' <summary>
        ''' Turns the two Access spellings, [table]![column] and &amp; for concatenation, into
        ''' SQLite's before the query runs.
        ''' </summary>
        Public Function GetDataTable(ByVal sql As String) As DataTable
            sql = sql.Replace("]![", "].[").Replace("&", "||")
            Dim table As New DataTable
            Using connection As New SqliteConnection("Data Source=" & path & ";FailIfMissing=True")
                Using adapter As New SqliteDataAdapter(sql, connection)
                    adapter.Fill(table)
                End Using
            End Using
            Return table
        End Function
    End Class
End Namespace
