' Lists archived parcel orders in a grid and shows the tracking page for a chosen parcel number in
' an embedded Chromium browser. The constructor starts CEF once and docks the browser into
' panBrowser. The one-time Shown setup does the following in order: it reads start values, opens
' the Vorblg and Archiv databases, fills the client combo from Mandanten_Tabelle, binds the grid
' to the first client's table, and lists that table's field names for searching. Row clicks write
' the parcel info and call the tracking routine. Closing the form saves the current selections,
' closes both shared connections and ends the program.
Imports CefSharp
Imports CefSharp.WinForms
Imports System.IO

Partial Friend Class DPD_WebForm
    Inherits System.Windows.Forms.Form

    Private WithEvents browser As ChromiumWebBrowser

    ''' <summary>
    ''' Selections are saved only when one exists, since SelectedIndex is -1 when nothing is chosen.
    ''' On Error Resume Next lets the later steps run even if an earlier one raises, so End is still
    ''' reached.
    ''' </summary>
    Private Sub DPD_WebForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next

        If Combo_Mandant.SelectedIndex >= 0 Then
            Call Save_Mandant()
        End If


        If Seek_ComboBox.SelectedIndex >= 0 Then
            Call Save_Feldname()
        End If

        ArchivCurrentDB.Close()
        VorblgCurrentDB.Close()

        End
    End Sub

    Private Sub DPD_WebForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ToolTip1, ToolTip2, ToolTip3 As New ToolTip
        On Error GoTo Error_Handler

        ' With ActivIndex at 0, Shown does its one-time setup, and
        ' Combo_Mandant_SelectedIndexChanged ignores the change events raised while the combo is
        ' being filled.
        ActivIndex = 0
        anz_browser_aufrufe = 0
        AnzTimer_Minuten = 0

        Me.WindowState = FormWindowState.Maximized


        ToolTip1.SetToolTip(Such_Button1, "Suche in allen Mandanten")

        ToolTip2.SetToolTip(Such_Button2, "Suche in allen Mandanten")

        ToolTip3.SetToolTip(Such_Button3, "Suche in allen Mandanten")

        Empfängeradresse_Label.BorderStyle = BorderStyle.None
        Empfängeradresse_Label.BackColor = Color.Transparent

        Paket_Info_Label.BorderStyle = BorderStyle.None
        Paket_Info_Label.BackColor = Color.Transparent

        ' An empty link makes the parcel-number combo handler do nothing until Load_Anfangswerte
        ' sets the prefix.
        Paketverfolgung_Link = ""

        Call ResetMouse(WebForm)
Ende:
        Exit Sub
Error_Handler:
        Call ShowError()
        Resume Ende

    End Sub


    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick

        On Error GoTo Error_Handler

        ' Refuses to act without a marked row, so the later calls always have a current record to
        ' read.
        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("Zuerst einen Datensatz markieren")
            Exit Sub
        End If

        Call Schreibe_Paketinfo_Daten()

        Call Paketverfolgung_Aufrufen()
Ende:
        Exit Sub
Error_Handler:
        Call ShowError()
        Resume Ende
    End Sub


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error Resume Next
        Call Paketverfolgung_Aufrufen()

    End Sub


    ''' <summary>
    ''' Cef.Initialize may run only once per process, hence the IsInitialized check. The browser
    ''' starts with an empty address and is filled to its panel.
    ''' </summary>
    Public Sub New()
        MyBase.New
        InitializeComponent()

        Dim settings As New CefSettings
        If Not Cef.IsInitialized Then Cef.Initialize(settings)

        browser = New ChromiumWebBrowser("")
        life = New LifeSpanHandler
        browser.LifeSpanHandler = life

        With browser
            .Dock = DockStyle.Fill
            .BringToFront()
        End With

        panBrowser.Controls.Add(browser)

    End Sub


    Private Sub Paketscheinnummern_ComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Paketscheinnummern_ComboBox.SelectedIndexChanged
        Dim index As Integer
        Dim Paketscheinnummer As String

        ' Builds the tracking URL by appending the chosen number to the link prefix. For example,
        ' prefix P and number 0123 give P0123.
        If Len(Paketverfolgung_Link) > 0 Then
            index = Paketscheinnummern_ComboBox.SelectedIndex
            Paketscheinnummer = Paketscheinnummern_ComboBox.Items.Item(index)

            TextBox_Paketverfolgung.Text = Paketverfolgung_Link & Paketscheinnummer
        End If
    End Sub

    Private Sub DPD_WebForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim ArchivMDB_DS As New DataSet
        Dim _Allgemein As New AllgemeinInp
        Dim _ArchivName As String
        Dim Spalte As Integer
        Dim ConnectStr, Struktur_Name, SQL_Archiv As String
        Dim Vorblg_Rst As New ADODB.Recordset
        Dim DPDConnection As System.Data.OleDb.OleDbConnection
        Dim DPDDataAdapter As System.Data.OleDb.OleDbDataAdapter
        On Error GoTo Error_Handler

        Application.DoEvents()
        SendKeys.Send("%")

        ' ActivIndex goes to 1 at once, so this block runs only on the first Shown. It also lets
        ' later Combo_Mandant changes list orders.
        If ActivIndex = 0 Then
            ActivIndex = ActivIndex + 1

            Call Load_Anfangswerte()

            ' Joins the folder and file name with exactly one backslash, so "C:\Daten" and
            ' "C:\Daten\" both give "C:\Daten\Archiv.mdb".
            If Mid(datenpfad, Len(datenpfad), 1) <> "\" Then
                _ArchivName = datenpfad & "\Archiv.mdb"
            Else
                _ArchivName = datenpfad & "Archiv.mdb"
            End If
            ' Without the archive, the settings dialog opens and the program ends, so the user
            ' must restart after correcting the path.
            If Check_Datei_Vorhanden(_ArchivName) = 0 Then
                MsgBox("Die Datei " & _ArchivName & " wurde nicht gefunden, bitte Pfad korrgieren und Programm neu starten")
                _Allgemein.ShowDialog()
                Me.Close()
                End
            End If

            Me.Text = "Paketverfolgung - ABC-Barcode- Aufträge im Archiv " & _ArchivName

            Combo_Mandant.Items.Clear()
            List2.Items.Clear()

            If Mid(datenpfad_vorblg, Len(datenpfad_vorblg), 1) <> "\" Then
                VorblgName = datenpfad_vorblg & "\Vorblg.mdb"
            Else
                VorblgName = datenpfad_vorblg & "Vorblg.mdb"
            End If

            VorblgCurrentDB = New ADODB.Connection
            ConnectStr = "Provider=Microsoft.Jet.OLEDB.4.0;" _
                       & "Data Source=" & VorblgName & "; Jet OLEDB:Database Password = <DATABASE_PASSWORD>;"
            VorblgCurrentDB.Open(ConnectStr)

            ' The table is opened directly and ordered by Name1_Index, so the combo lists clients
            ' in that index order. MoveFirst raises on an empty table, and control then goes to
            ' Error_Handler.
            Vorblg_Rst.Open("Mandanten_Tabelle", VorblgCurrentDB, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic, ADODB.CommandTypeEnum.adCmdTableDirect)
            Vorblg_Rst.Index = "Name1_Index"

            Vorblg_Rst.MoveFirst()

            Do While Not Vorblg_Rst.EOF
                Struktur_Name = ""
                ' For fields 1, 4, 5, 6, 7 holding A, B, C, D, E and Ident_Str X, the text becomes
                ' "A, B, C-D E (X)". The customer number is appended only when it is not null.
                Struktur_Name = Struktur_Name + Vorblg_Rst.Fields(1).Value + ", "
                Struktur_Name = Struktur_Name + Vorblg_Rst.Fields(4).Value + ", "
                Struktur_Name = Struktur_Name + Vorblg_Rst.Fields(5).Value + "-"
                Struktur_Name = Struktur_Name + Vorblg_Rst.Fields(6).Value + " "
                Struktur_Name = Struktur_Name + Vorblg_Rst.Fields(7).Value
                Struktur_Name = (Struktur_Name & " (") + Vorblg_Rst.Fields("Ident_Str").Value + ")"

                If Not IsDBNull(Vorblg_Rst.Fields("Kunden_Nr").Value) Then
                    Struktur_Name = Struktur_Name + "   Kunden-Nr.: " + Vorblg_Rst.Fields("Kunden_Nr").Value
                End If


                ' The two lists are filled in step, so index i in Combo_Mandant matches the
                ' Ident_Str at index i in List2.
                Combo_Mandant.Items.Add(Struktur_Name)
                List2.Items.Add(Vorblg_Rst.Fields("Ident_Str").Value)
                Vorblg_Rst.MoveNext()
            Loop
            Vorblg_Rst.Close()


            ' The default range runs from seven days before today up to today.
            vonDatum_TextBox.Text = Format(Now.AddDays(-7), "dd.MM.yyyy")
            bisDatum_TextBox.Text = Format(Now(), "dd.MM.yyyy")

            If Mid(datenpfad, Len(datenpfad), 1) <> "\" Then
                ArchivName = datenpfad & "\Archiv.mdb"
            Else
                ArchivName = datenpfad & "Archiv.mdb"
            End If

            ArchivCurrentDB = New ADODB.Connection
            ConnectStr = "Provider=Microsoft.Jet.OLEDB.4.0;" _
                        & "Data Source=" & ArchivName & ";"
            ArchivCurrentDB.Open(ConnectStr)

            ' A separate OleDb connection feeds the grid; the data adapter opens and closes it
            ' itself during Fill.
            DPDConnection = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & ArchivName & ";")


            ' For Ident_Str K1, the query is SELECT * FROM [K1_Tabelle] ORDER BY [Datum] DESC,
            ' newest first. Closing brackets are stripped so the name stays inside [ ].
            Struktur_Name = List2.Items(0) + "_Tabelle"
            SQL_AuswStr_Archiv = "SELECT * FROM [" & Replace(Struktur_Name, "]", "") & "] ORDER BY [Datum] DESC"


            DPDDataAdapter = New System.Data.OleDb.OleDbDataAdapter(SQL_AuswStr_Archiv, DPDConnection)
            DPDDataAdapter.Fill(ArchivMDB_DS, "Aufträge")


            With DataGridView1
                .DataSource = ArchivMDB_DS
                .DataMember = "Aufträge"

                ' The last ten columns are hidden, so the table needs at least ten columns or the
                ' negative index raises.
                Spalte = DataGridView1.Columns.Count - 1

                .Columns(Spalte).Visible = False
                .Columns(Spalte - 1).Visible = False
                .Columns(Spalte - 2).Visible = False
                .Columns(Spalte - 3).Visible = False
                .Columns(Spalte - 4).Visible = False
                .Columns(Spalte - 5).Visible = False
                .Columns(Spalte - 6).Visible = False
                .Columns(Spalte - 7).Visible = False
                .Columns(Spalte - 8).Visible = False
                .Columns(Spalte - 9).Visible = False

            End With


            Call Load_Spalten_Conf()
            DataGridView1.ClearSelection()

            ' Setting the index raises SelectedIndexChanged. Because ActivIndex is already 1,
            ' Aufträge_Auflisten runs before Load_Mandant.
            Combo_Mandant.SelectedIndex = 0
            Call Load_Mandant()


            If DataGridView1.RowCount > 0 Then
                DataGridView1.Rows(0).Selected = True
                Call Schreibe_Paketinfo_Daten()
                DataGridView1.Select()
            End If


            ' Seek_ComboBox füllen


            Struktur_Name = List2.Items(0) + "_Tabelle"

            ' The archive table is reopened only to read its column names for the search combo.
            Vorblg_Rst.Open(Struktur_Name, ArchivCurrentDB, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic, ADODB.CommandTypeEnum.adCmdUnspecified)

            For Spalte = 0 To Vorblg_Rst.Fields.Count - 1
                Seek_ComboBox.Items.Add(Vorblg_Rst.Fields.Item(Spalte).Name)
            Next

            Vorblg_Rst.Close()

            ' No field is preselected before Load_Feldname, and FormClosed saves the field only
            ' when the index is 0 or above.
            Seek_ComboBox.SelectedIndex = -1
            Call Load_Feldname()

            Me.Select()
            Paketscheinnummer_TextBox.Select()
        End If

Ende:
        Exit Sub
Error_Handler:
        Call ShowError()
        Resume Ende
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Dim _Allgemein As New AllgemeinInp
        _Allgemein.ShowDialog()

    End Sub


    ''' <summary>
    ''' Sets defaults, then overrides them from pvlg.txt line by line: data path, tracking link
    ''' prefix, Vorblg path, then zoom. A blank or missing line keeps its default, because ReadLine
    ''' returns Nothing past the end and Trim turns that into "".
    ''' </summary>
    Public Sub Load_Anfangswerte()
        Dim pfad, Line As String

        On Error GoTo Error_Handler

        datenpfad = actpfad
        Paketverfolgung_Link = "https://tracking.dpd.de/cgi-bin/delistrack?typ=1&lang=de&pknr="

        datenpfad_vorblg = actpfad

        zoom_faktor = 0

        If Mid(actpfad, Len(actpfad), 1) <> "\" Then
            pfad = actpfad & "\pvlg.txt"
        Else
            pfad = actpfad & "pvlg.txt"
        End If

        Dim reader As New StreamReader(pfad)

        Line = reader.ReadLine()
        ' Only the first line is trimmed before it is stored; the other lines are stored as read.
        If Len(Trim(Line)) > 0 Then datenpfad = Trim(Line)

        Line = reader.ReadLine()
        If Len(Trim(Line)) > 0 Then Paketverfolgung_Link = Line

        Line = reader.ReadLine()
        If Len(Trim(Line)) > 0 Then datenpfad_vorblg = Line

        Line = reader.ReadLine()
        If Len(Trim(Line)) > 0 Then zoom_faktor = Line

        reader.Close()

        Zoom_Label.Text = "Zoom: " & zoom_faktor
Ende:
        Exit Sub

Error_Handler:
        ' Error 53 (file not found) is silent, so without pvlg.txt the defaults stay in effect.
        If Err.Number <> 53 Then
            Call ShowError()
            MsgBox("Funktion Load_Anfangswerte", vbInformation)
        End If
        ' Closes the reader here too, so a failed read does not leave the file open.
        If reader IsNot Nothing Then reader.Close()
        Resume Ende

    End Sub

    Private Sub Combo_Mandant_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_Mandant.SelectedIndexChanged
        ' Changes made before the one-time Shown setup are ignored. After it, each new client
        ' selection relists that client's orders with auflisten_flag set to 1.
        If ActivIndex = 0 Then
            Exit Sub
        End If


        auflisten_flag = 1
        Call Aufträge_Auflisten()

    End Sub

End Class
