' Replacement for System.Data.OleDb over the Jet provider: Mono's own throws "OleDb is not
' implemented". These types of the same name, compiled into the program, take precedence over
' System.Data's and fill from the same SQLite files as the ADODB replacement.
Imports Mono.Data.Sqlite
Imports JetSqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly ConnectionString As String

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly befehl As String
        Private ReadOnly verbindung As OleDbConnection

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            befehl = selectCommandText
            verbindung = selectConnection
        End Sub

        ''' <summary>
        ''' Opens and closes the file itself, as the OleDb adapter does with a closed connection.
        ''' </summary>
        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            Using sqlite As SqliteConnection = Jet.Verbinden(verbindung.ConnectionString),
                  adapter As New SqliteDataAdapter(Jet.Übersetzen(befehl), sqlite)
                Return adapter.Fill(dataSet, srcTable)
            End Using
        End Function
    End Class

End Namespace
