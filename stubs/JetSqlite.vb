' What the ADODB and OleDb replacements in stubs/ share in place of the Jet OLE DB provider: the
' SQLite file that a Jet connection string names, and Jet SQL turned into SQLite's where the two
' differ.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.JetSqlite

    Friend Module Jet

        ''' <summary>
        ''' Opens the file named by Data Source=; the other Jet keys, the password included, are
        ''' ignored. A missing file is an error, as with Jet, not a new empty database.
        ''' </summary>
        Function Verbinden(connectString As String) As SqliteConnection
            Dim datei As String = ""
            For Each teil As String In connectString.Split(";"c)
                Dim paar As String() = teil.Split(New Char() {"="c}, 2)
                If paar.Length = 2 AndAlso String.Equals(paar(0).Trim(), "Data Source", StringComparison.OrdinalIgnoreCase) Then
                    ' SQLite is native code, so the backslashes of the program's paths are turned
                    ' into the platform's separator here.
                    datei = paar(1).Trim().Replace("\"c, Path.DirectorySeparatorChar)
                End If
            Next
            If Not File.Exists(datei) Then
                Throw New FileNotFoundException("Datei " & datei & " nicht gefunden", datei)
            End If
            Dim verbindung As New SqliteConnection("Data Source=" & datei)
            verbindung.Open()
            Return verbindung
        End Function

        ''' <summary>
        ''' Jet writes date literals as #M/d/yyyy#; the SQLite files hold dates as yyyy-MM-dd text,
        ''' so the literal becomes 'yyyy-MM-dd' and compares in date order.
        ''' </summary>
        Function Übersetzen(sql As String) As String
            Return Regex.Replace(sql, "#(\d{1,2})/(\d{1,2})/(\d{4})#",
                Function(m) String.Format("'{0}-{1:00}-{2:00}'", m.Groups(3).Value, CInt(m.Groups(1).Value), CInt(m.Groups(2).Value)))
        End Function

    End Module

End Namespace
