' Declares an empty SQLite class and a command class that only stores its query text and
' connection.
Imports Microsoft.VisualBasic

Class SQLite

End Class

Class SQLiteCommand
    Private insertQuery As String
    Private conn As Object

    Sub New(ByVal insertQuery As String, ByVal conn As Object)
        Me.insertQuery = insertQuery
        Me.conn = conn
    End Sub
End Class
