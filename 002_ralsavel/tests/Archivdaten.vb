Imports Mono.Data.Sqlite

''' <summary>
''' Program folders for the tests: a pvlg.txt that names a data folder made from stubs/*.sql, with
''' the clients MUS (Beta GmbH) and ZZZ (Alpha AG, first in Name1 order) and their orders.
''' </summary>
Module Archivdaten

    Public Const Link As String = "https://tracking.example.invalid/?pknr="

    Private Const Spalten As String = "(Datum, Kundennummer, Name_1, Strasse, Land, Plz, Ort, Lieferscheinnummer, Rechnungsnummer, Listennummer, Pakete, Paketscheinart, Express_Paket, Universal_Flag, UN_Nummer_GGS1, GUID_IdentNr, Paketscheinnummer1, R_Paketscheinnummer1, Paketscheinnummer2)"

    Private ReadOnly Aufträge As String =
        "INSERT INTO ZZZ_Tabelle " & Spalten & " VALUES " &
        "(date('now', 'localtime', '-3 days'), 'K2', 'Hans Wien', 'Gasse 2', 'AT', '1010', 'Wien', 'LS-2', 'RE-2', 12, 1, 0, NULL, NULL, NULL, 'g-z2', '0003', NULL, NULL), " &
        "(date('now', 'localtime'), 'K1', 'Erika Muster', 'Weg 1', 'DE', '80331', 'München', 'LS-1', 'RE-1', 11, 2, 3, 'E12', 3, '1234', 'g-z1', '0001', '9001', '0002'), " &
        "(date('now', 'localtime', '-10 days'), 'K3', 'Olaf Alt', 'Platz 3', 'DE', '10115', 'Berlin', 'LS-3', 'RE-3', 13, 1, 1, NULL, 1, NULL, 'g-z3', '0004', NULL, NULL); " &
        "INSERT INTO MUS_Tabelle " & Spalten & " VALUES " &
        "(date('now', 'localtime', '-1 days'), 'K9', 'Max Beta', 'Allee 9', 'DE', '50667', 'Köln', 'LS-M', 'RE-M', 21, 1, 2, NULL, 2, NULL, 'g-m1', '5005', NULL, NULL);"

    Function Programmordner(Optional mitArchiv As Boolean = True) As String
        Dim daten As String = Neuer_Ordner()
        Dim ordner As String = Neuer_Ordner()
        Dim logo As String = Path.Combine(daten, "logo.png")
        Using bild As New Drawing.Bitmap(8, 8)
            bild.Save(logo)
        End Using
        Ausführen(Path.Combine(daten, "Vorblg.mdb"), Skript("Vorblg.sql") &
            "INSERT INTO Mandanten_Tabelle (Ident_Str, Name1, Strasse, Land, Plz, Ort, Kunden_Nr, Bildpfad) VALUES " &
            "('MUS', 'Beta GmbH', 'Hauptstr. 1', 'DE', '10115', 'Berlin', '4711', NULL), " &
            "('ZZZ', 'Alpha AG', 'Ring 2', 'AT', '1010', 'Wien', NULL, '" & logo & "');")
        If mitArchiv Then
            Ausführen(Path.Combine(daten, "Archiv.mdb"), Skript("Archiv.sql") & Skript("Archiv.sql").Replace("MUS_Tabelle", "ZZZ_Tabelle") & Aufträge)
        End If
        File.WriteAllLines(Path.Combine(ordner, "pvlg.txt"), {daten, Link, daten, "150"})
        Return ordner
    End Function

    Private Function Skript(name As String) As String
        Return File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name))
    End Function

    Sub Ausführen(datei As String, sql As String)
        Using verbindung As New SqliteConnection("Data Source=" & datei)
            verbindung.Open()
            Using befehl As New SqliteCommand(sql, verbindung)
                befehl.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Opens the main window as the program does, with this folder as the program folder.
    ''' </summary>
    Function Starten(ordner As String) As DPD_WebForm
        Wachen()
        Module1.actpfad = ordner
        Dim form As New DPD_WebForm
        form.Show()
        Warten()
        Return form
    End Function

    Function Zeilen(form As DPD_WebForm) As String()
        Return form.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(z) CStr(z.Cells("GUID_IdentNr").Value)).ToArray()
    End Function

    ''' <summary>
    ''' Puts a recording xdg-open first on PATH, for this process and those it starts, and returns
    ''' the file that it writes its arguments to.
    ''' </summary>
    Function Aufgezeichnete_Öffnungen() As String
        Dim ordner As String = Neuer_Ordner()
        Dim protokoll As String = Path.Combine(ordner, "geöffnet.txt")
        File.WriteAllText(Path.Combine(ordner, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" >> '" & protokoll & "'" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(ordner, "xdg-open")).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", ordner & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return protokoll
    End Function

End Module
