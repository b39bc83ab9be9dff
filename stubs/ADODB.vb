' Replacement for ADODB, a COM library that is not to be had here: Connection and Recordset hand
' on to SQLite through Mono.Data.Sqlite, with only the members this program calls.
Imports Mono.Data.Sqlite
Imports JetSqlite

Namespace Global.ADODB

    Public Enum CursorTypeEnum
        adOpenKeyset = 1
    End Enum

    Public Enum LockTypeEnum
        adLockOptimistic = 3
    End Enum

    Public Enum CommandTypeEnum
        adCmdUnspecified = -1
        adCmdTableDirect = 512
    End Enum

    Public Enum SearchDirectionEnum
        adSearchForward = 1
    End Enum

    Public Enum SeekEnum
        adSeekFirstEQ = 1
    End Enum

    Public Enum AffectEnum
        adAffectCurrent = 1
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Class Connection
        Friend Sqlite As SqliteConnection

        Public Sub Open(ConnectionString As String)
            Sqlite = Jet.Verbinden(ConnectionString)
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

    ''' <summary>
    ''' Holds all rows of its source in memory and stands on one of them; EOF is past the last.
    ''' </summary>
    Public Class Recordset
        Private verbindung As SqliteConnection
        Private tabelle As String
        Private abfrage As String
        Private indexSpalten As String()
        Private zeilenIds As New List(Of Long)
        Friend Namen As String() = {}
        Friend Zeilen As New List(Of Object())
        Friend Zeile As Integer
        Private offen As Boolean

        ''' <summary>
        ''' With adCmdTableDirect, or a plain name, the whole table; a SELECT runs as given, in
        ''' SQLite's words.
        ''' </summary>
        Public Sub Open(Source As String, ActiveConnection As Connection, CursorType As CursorTypeEnum, LockType As LockTypeEnum, Optional Options As Integer = CommandTypeEnum.adCmdUnspecified)
            verbindung = ActiveConnection.Sqlite
            tabelle = Nothing
            abfrage = Nothing
            indexSpalten = Nothing
            If Options = CommandTypeEnum.adCmdTableDirect OrElse Not Source.TrimStart().StartsWith("SELECT", StringComparison.OrdinalIgnoreCase) Then
                tabelle = Source.Trim()
            Else
                abfrage = Jet.Übersetzen(Source)
            End If
            Lesen()
            offen = True
        End Sub

        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return If(offen, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        ''' <summary>
        ''' A table is read with its rowid, kept aside for Delete; the rows then follow the index.
        ''' </summary>
        Private Sub Lesen()
            Dim sql As String = abfrage
            Dim erste As Integer = 0
            If tabelle IsNot Nothing Then
                sql = "SELECT rowid, * FROM [" & tabelle & "]"
                If indexSpalten IsNot Nothing Then sql &= " ORDER BY [" & String.Join("], [", indexSpalten) & "]"
                erste = 1
            End If
            Zeilen.Clear()
            zeilenIds.Clear()
            Using befehl As New SqliteCommand(sql, verbindung), leser As SqliteDataReader = befehl.ExecuteReader()
                Namen = Enumerable.Range(erste, leser.FieldCount - erste).Select(Function(i) leser.GetName(i)).ToArray()
                While leser.Read()
                    Dim werte(leser.FieldCount - 1) As Object
                    leser.GetValues(werte)
                    If erste = 1 Then zeilenIds.Add(CLng(werte(0)))
                    Zeilen.Add(werte.Skip(erste).ToArray())
                End While
            End Using
            Zeile = 0
        End Sub

        Public ReadOnly Property EOF As Boolean
            Get
                Return Zeile >= Zeilen.Count
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Me)
            End Get
        End Property

        ''' <summary>
        ''' Orders the rows by the columns of that index in the database file, as Jet's
        ''' table-direct open does, and moves to the first.
        ''' </summary>
        Public WriteOnly Property Index As String
            Set(value As String)
                Dim spalten As New List(Of String)
                Using befehl As New SqliteCommand("SELECT name FROM pragma_index_info(@index)", verbindung)
                    befehl.Parameters.AddWithValue("@index", value)
                    Using leser As SqliteDataReader = befehl.ExecuteReader()
                        While leser.Read()
                            spalten.Add(leser.GetString(0))
                        End While
                    End Using
                End Using
                If spalten.Count = 0 Then Throw New ArgumentException("Index " & value & " nicht gefunden")
                indexSpalten = spalten.ToArray()
                Lesen()
            End Set
        End Property

        Public Sub MoveFirst()
            Zeile = 0
        End Sub

        Public Sub MoveNext()
            Zeile += 1
        End Sub

        ''' <summary>
        ''' Criteria of the form Field = 'value'; from the current row on to the first match, else
        ''' to EOF.
        ''' </summary>
        Public Sub Find(Criteria As String, Optional SkipRecords As Integer = 0, Optional SearchDirection As SearchDirectionEnum = SearchDirectionEnum.adSearchForward)
            Dim teile As String() = Criteria.Split(New Char() {"="c}, 2)
            Dim wert As String = teile(1).Trim()
            If wert.StartsWith("'") Then wert = wert.Substring(1, wert.Length - 2).Replace("''", "'")
            Suchen(Spalte(teile(0).Trim().Trim("["c, "]"c)), wert, Zeile + SkipRecords)
        End Sub

        ''' <summary>
        ''' Moves to the first row, in index order, whose first index column equals the key.
        ''' </summary>
        Public Sub Seek(KeyValues As Object, SeekOption As SeekEnum)
            Suchen(Spalte(indexSpalten(0)), Convert.ToString(KeyValues), 0)
        End Sub

        Private Sub Suchen(spalte As Integer, wert As String, ab As Integer)
            Zeile = ab
            While Not EOF AndAlso String.Compare(Convert.ToString(Zeilen(Zeile)(spalte)), wert, True) <> 0
                Zeile += 1
            End While
        End Sub

        Friend Function Spalte(name As String) As Integer
            Dim i As Integer = Array.FindIndex(Namen, Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
            If i < 0 Then Throw New IndexOutOfRangeException("Feld " & name & " nicht gefunden")
            Return i
        End Function

        ''' <summary>
        ''' Deletes the current row of a table from the database file.
        ''' </summary>
        Public Sub Delete(Optional AffectRecords As AffectEnum = AffectEnum.adAffectCurrent)
            Using befehl As New SqliteCommand("DELETE FROM [" & tabelle & "] WHERE rowid = @id", verbindung)
                befehl.Parameters.AddWithValue("@id", zeilenIds(Zeile))
                befehl.ExecuteNonQuery()
            End Using
            Zeilen.RemoveAt(Zeile)
            zeilenIds.RemoveAt(Zeile)
        End Sub

        Public Sub Close()
            Zeilen.Clear()
            zeilenIds.Clear()
            offen = False
        End Sub
    End Class

    Public Class Fields
        Private ReadOnly satz As Recordset

        Friend Sub New(recordset As Recordset)
            satz = recordset
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return satz.Namen.Length
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Field
            Get
                If TypeOf Index Is String Then Return New Field(satz, satz.Spalte(Index))
                Return New Field(satz, CInt(Index))
            End Get
        End Property
    End Class

    Public Class Field
        Private ReadOnly satz As Recordset
        Private ReadOnly spalte As Integer

        Friend Sub New(recordset As Recordset, index As Integer)
            satz = recordset
            spalte = index
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return satz.Namen(spalte)
            End Get
        End Property

        ''' <summary>
        ''' The value in the current row, DBNull for NULL.
        ''' </summary>
        Public ReadOnly Property Value As Object
            Get
                Return satz.Zeilen(satz.Zeile)(spalte)
            End Get
        End Property
    End Class

End Namespace
