' Fills the detail panel for the order selected in DataGridView1 and handles keyboard input for
' the form's filter and search text boxes. Schreibe_Paketinfo_Daten runs when an arrow or page key
' moves the grid selection. It looks up the chosen client in an ADODB table to show a logo, builds
' the recipient address, document numbers and a short parcel summary from the row's cells, and
' fills a combo box with parcel label numbers plus a tracking link. The other handlers filter
' typed keys, highlight the focused box and move focus on Enter, PageDown or PageUp. Leaving a
' date box normalises it and relists orders, and Enter in a number box starts a search.
Imports ADODB

Partial Class DPD_WebForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the whole panel on each call. Any runtime error jumps to ERR_Sub, so a failure
    ''' partway leaves the labels as far as they were filled.
    ''' </summary>
    Sub Schreibe_Paketinfo_Daten()
        Dim AnzahlPakete As Long
        Dim AuftragGUID_Str As String
        Dim Indx As Integer
        Dim MandantenIndex As Integer
        Dim MandantenKurz_Str As String
        Dim Nummer As Integer
        Dim Zeile_Str As String
        Dim Zeile2_Str As String
        Dim PrimKey_Str As String
        Dim rst As New Recordset

        On Error GoTo ERR_Sub

        ' With no selected row it returns before anything is cleared, so the panel keeps showing
        ' the previous order.
        If DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        MandantenIndex = Combo_Mandant.SelectedIndex
        ' List2 is read at the combo's index, so the two lists must stay in the same order. With
        ' no client selected the index is -1, and the resulting error goes to ERR_Sub.
        MandantenKurz_Str = List2.Items(MandantenIndex)

        Paket_Info_Label.Text = ""
        ' The old image is disposed before its reference is dropped, because Image.FromFile keeps
        ' the file locked until the image is disposed.
        If Mandant_PictureBox.Image IsNot Nothing Then Mandant_PictureBox.Image.Dispose()
        Mandant_PictureBox.Image = Nothing
        Empfängeradresse_Label.Text = ""

        AuftragGUID_Str = ""
        If IsDBNull(DataGridView1.SelectedRows.Item(0).Cells("GUID_IdentNr").Value) = False Then
            AuftragGUID_Str = DataGridView1.SelectedRows.Item(0).Cells("GUID_IdentNr").Value
        End If
        ' A row without a GUID stops here before the database is opened, with the labels already
        ' cleared.
        If AuftragGUID_Str = "" Then
            MsgBox("Datensatz besitzt keine GUID-Identnummer", MsgBoxStyle.Information)
            Exit Sub
        End If

        '  Mandanten-Datei öffnen
        rst.Open("Mandanten_Tabelle", VorblgCurrentDB, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic, CommandTypeEnum.adCmdTableDirect)
        ' Find starts at the current record (skip 0) and scans forward. For an abbreviation AB the
        ' criterion becomes Ident_Str = 'AB'.
        rst.Index = "Kürzel_Index"
        PrimKey_Str = "Ident_Str = '" & MandantenKurz_Str & "'"
        rst.Find(PrimKey_Str, 0, SearchDirectionEnum.adSearchForward)
        ' EOF after Find means no client matched, so no logo is shown and no client text is
        ' written.
        If rst.EOF = False Then
            If IsDBNull(rst.Fields("Bildpfad").Value) = False Then
                ' Mandant_Bildpfad_Str is declared outside this method and keeps the path after it
                ' returns. The picture loads only when Check_Datei_Vorhanden returns 1.
                Mandant_Bildpfad_Str = rst.Fields("Bildpfad").Value
                If Check_Datei_Vorhanden(Mandant_Bildpfad_Str) = 1 Then
                    Mandant_PictureBox.Image = System.Drawing.Image.FromFile(Mandant_Bildpfad_Str)
                End If
            Else
                Mandant_PictureBox.Image = Nothing
            End If
            ' Reads fields by position 1, 4, 5, 6 and 7 and joins them as "f1, f4, f5-f6 f7", so
            ' the text depends on the table's column order.
            Zeile_Str = ""
            Zeile_Str = Zeile_Str + rst.Fields(1).Value + ", "
            Zeile_Str = Zeile_Str + rst.Fields(4).Value + ", "
            Zeile_Str = Zeile_Str + rst.Fields(5).Value + "-"
            Zeile_Str = Zeile_Str + rst.Fields(6).Value + " "
            Zeile_Str = Zeile_Str + rst.Fields(7).Value
            Zeile_Str += vbLf & vbCr
            Zeile_Str = Zeile_Str + "Mandanten-Kürzel: " + rst.Fields("Ident_Str").Value
            Zeile_Str += vbLf & vbCr
            If IsDBNull(rst.Fields("Kunden_Nr").Value) = False Then
                Zeile_Str = Zeile_Str + "Kunden-Nr.: " + rst.Fields("Kunden_Nr").Value
            End If
            Empfängeradresse_Label.Text = Zeile_Str
        End If
        rst.Close()

        ' Each recipient line is added only when its cell is not null, so missing parts leave no
        ' blank line.
        Zeile_Str = ""
        Zeile2_Str = ""
        If IsDBNull(DataGridView1.SelectedRows.Item(0).Cells("Kundennummer").Value) = False Then
            Zeile_Str = Zeile_Str + "Kunden-Nr.: " + DataGridView1.SelectedRows.Item(0).Cells("Kundennummer").Value + vbLf & vbCr
        End If

        If IsDBNull(DataGridView1.SelectedRows.Item(0).Cells("Name_1").Value) = False Then
            Zeile_Str = Zeile_Str + DataGridView1.SelectedRows.Item(0).Cells("Name_1").Value + vbLf & vbCr
        End If
        If IsDBNull(DataGridView1.SelectedRows.Item(0).Cells("Name_2").Value) = False Then
            Zeile_Str = Zeile_Str + DataGridView1.SelectedRows.Item(0).Cells("Name_2").Value + vbLf & vbCr
        End If
        If IsDBNull(DataGridView1.SelectedRows.Item(0).Cells("Strasse").Value) = False Then
            Zeile_Str = Zeile_Str + DataGridView1.SelectedRows.Item(0).Cells("Strasse").Value + vbLf & vbCr
        End If


        Zeile2_Str = ""

        ' Country, postcode and town form one line. Land "DE", Plz "12345", Ort "Berlin" gives
        ' "DE-12345 Berlin", and without Land it gives "12345 Berlin".
        If IsDBNull(DataGridView1.SelectedRows.Item(0).Cells("Land").Value) = False Then
            Zeile2_Str = Zeile2_Str + DataGridView1.SelectedRows.Item(0).Cells("Land").Value + "-"
        End If
        If IsDBNull(DataGridView1.SelectedRows.Item(0).Cells("Plz").Value) = False Then
            Zeile2_Str = Zeile2_Str + DataGridView1.SelectedRows.Item(0).Cells("Plz").Value + " "
        End If
        If IsDBNull(DataGridView1.SelectedRows.Item(0).Cells("Ort").Value) = False Then
            Zeile2_Str = Zeile2_Str + DataGridView1.SelectedRows.Item(0).Cells("Ort").Value
        End If
        ' This line is appended even when all three cells are null, which leaves an empty line.
        Zeile_Str = Zeile_Str & Zeile2_Str & vbLf & vbCr


        Zeile2_Str = ""
        ' Delivery note and invoice numbers share one line, and the space before "Re-Nr.:" is
        ' added only when a delivery note number precedes it. Both numbers give "Ls-Nr.: 4711
        ' Re-Nr.: 815", and only the invoice gives "Re-Nr.: 815".
        If IsDBNull(DataGridView1.SelectedRows.Item(0).Cells("Lieferscheinnummer").Value) = False Then
            Zeile2_Str = Zeile2_Str + "Ls-Nr.: " + DataGridView1.SelectedRows.Item(0).Cells("Lieferscheinnummer").Value
        End If
        If IsDBNull(DataGridView1.SelectedRows.Item(0).Cells("Rechnungsnummer").Value) = False Then
            If Len(Zeile2_Str) > 0 Then
                Zeile2_Str = Zeile2_Str & " Re-Nr.: "
            Else
                Zeile2_Str = Zeile2_Str & "Re-Nr.: "
            End If
            Zeile2_Str = Zeile2_Str + DataGridView1.SelectedRows.Item(0).Cells("Rechnungsnummer").Value
        End If
        If Len(Zeile2_Str) > 0 Then
            Zeile_Str = Zeile_Str & Zeile2_Str
        End If

        Empfängeradresse_Label.Text = Zeile_Str


        ' Paketscheinart codes 0 to 4 map to fixed short labels. Any other value leaves the label
        ' empty, so the following parts then begin with "/".
        If IsDBNull(DataGridView1.SelectedRows.Item(0).Cells("Paketscheinart").Value) = False Then
            If DataGridView1.SelectedRows.Item(0).Cells("Paketscheinart").Value = 0 Then
                Paket_Info_Label.Text = "NP"
            ElseIf DataGridView1.SelectedRows.Item(0).Cells("Paketscheinart").Value = 1 Then
                Paket_Info_Label.Text = "PL"
            ElseIf DataGridView1.SelectedRows.Item(0).Cells("Paketscheinart").Value = 2 Then
                Paket_Info_Label.Text = "Unfrei"
            ElseIf DataGridView1.SelectedRows.Item(0).Cells("Paketscheinart").Value = 3 Then
                Paket_Info_Label.Text = "NN"
            ElseIf DataGridView1.SelectedRows.Item(0).Cells("Paketscheinart").Value = 4 Then
                Paket_Info_Label.Text = "Austausch"
            End If
        End If
        If IsDBNull(DataGridView1.SelectedRows.Item(0).Cells("Express_Paket").Value) = False Then
            Paket_Info_Label.Text = Paket_Info_Label.Text + "/" + DataGridView1.SelectedRows.Item(0).Cells("Express_Paket").Value
        End If
        ' Universal_Flag acts as two bits: 1 adds "/Predict", 2 adds "/Reifen", and 3 matches both
        ' tests and adds "/Predict/Reifen".
        If IsDBNull(DataGridView1.SelectedRows.Item(0).Cells("Universal_Flag").Value) = False Then
            If DataGridView1.SelectedRows.Item(0).Cells("Universal_Flag").Value = 1 Or DataGridView1.SelectedRows.Item(0).Cells("Universal_Flag").Value = 3 Then
                Paket_Info_Label.Text = Paket_Info_Label.Text + "/Predict"
            End If
            If DataGridView1.SelectedRows.Item(0).Cells("Universal_Flag").Value = 2 Or DataGridView1.SelectedRows.Item(0).Cells("Universal_Flag").Value = 3 Then
                Paket_Info_Label.Text = Paket_Info_Label.Text + "/Reifen"
            End If
        End If
        ' Any non-null UN number adds "/GG", whatever its value.
        If IsDBNull(DataGridView1.SelectedRows.Item(0).Cells("UN_Nummer_GGS1").Value) = False Then
            Paket_Info_Label.Text = Paket_Info_Label.Text + "/GG"
        End If
        ' The list number goes on a second line, for example "PL/Predict/GG" followed by
        ' "Listen-Nr.: 12".
        Paket_Info_Label.Text = Paket_Info_Label.Text + vbCrLf
        If IsDBNull(DataGridView1.SelectedRows.Item(0).Cells("Listennummer").Value) = False Then
            Paket_Info_Label.Text = Paket_Info_Label.Text & "Listen-Nr.: " & DataGridView1.SelectedRows.Item(0).Cells("Listennummer").Value
        End If

        If DataGridView1.SelectedRows.Count = 0 Then
            MsgBox("Zuerst einen Datensatz markieren")
            Exit Sub
        End If

        '   Anzahl Pakete feststellen
        '   ausgabewerte löschen
        AuswPakNr_Str = ""
        ' Ausw_GUID_Nr and the combo box are reset before refilling, so values from the previous
        ' row never carry over. Ausw_GUID_Nr stays empty when the row has no GUID.
        Ausw_GUID_Nr = ""
        Paketscheinnummern_ComboBox.Items.Clear()
        If IsDBNull(DataGridView1.SelectedRows.Item(0).Cells("GUID_IdentNr").Value) = False Then
            Ausw_GUID_Nr = DataGridView1.SelectedRows.Item(0).Cells("GUID_IdentNr").Value
        Else
            MsgBox("Datensatz besitzt keine GUID-Identnummer", MsgBoxStyle.Information)
        End If
        AnzahlPakete = 1
        If IsDBNull(DataGridView1.SelectedRows.Item(0).Cells("Pakete").Value) = False Then
            AnzahlPakete = DataGridView1.SelectedRows.Item(0).Cells("Pakete").Value
        End If
        ' For each slot n from 1 to 20 it checks Paketscheinnummer n and then R_Paketscheinnummer
        ' n. Non-null entries therefore appear in the order 1, R1, 2, R2 and so on. The grid must
        ' contain all 40 columns, or the lookup raises an error that ERR_Sub handles.
        For Nummer = 1 To 20
            Zeile_Str = "Paketscheinnummer" + Nummer.ToString
            '   Paketscheinnummer auslesen
            If IsDBNull(DataGridView1.SelectedRows.Item(0).Cells(Zeile_Str).Value) = False Then
                Paketscheinnummern_ComboBox.Items.Add(DataGridView1.SelectedRows.Item(0).Cells(Zeile_Str).Value)
            End If
            Zeile_Str = "R_Paketscheinnummer" + Nummer.ToString
            '   Paketscheinnummer auslesen
            If IsDBNull(DataGridView1.SelectedRows.Item(0).Cells(Zeile_Str).Value) = False Then
                Paketscheinnummern_ComboBox.Items.Add(DataGridView1.SelectedRows.Item(0).Cells(Zeile_Str).Value)
            End If
        Next

        '   Erste Paketscheinnummer anzeigen
        If Paketscheinnummern_ComboBox.Items.Count > 0 Then
            ' Selects the first number. The tracking text is Paketverfolgung_Link with that number
            ' appended, and it is set only when the link prefix is not empty.
            Paketscheinnummern_ComboBox.SelectedIndex = 0
            If Len(Paketverfolgung_Link) > 0 Then
                Indx = Paketscheinnummern_ComboBox.SelectedIndex
                Zeile_Str = Paketscheinnummern_ComboBox.Items(Indx)
                TextBox_Paketverfolgung.Text = Paketverfolgung_Link + Zeile_Str
            End If
        End If

Exit_Sub:
        Exit Sub
' Shows the error and closes the recordset if it is still open, so a failure between Open and
' Close does not leave it open.
ERR_Sub:
        ShowError()
        If rst.State = ObjectStateEnum.adStateOpen Then rst.Close()
        Resume Exit_Sub

    End Sub

    ''' <summary>
    ''' Refreshes the panel after the grid selection has moved with arrow or page keys. Other keys
    ''' are ignored, and On Error Resume Next suppresses any error.
    ''' </summary>
    Private Sub DataGridView1_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyUp
        On Error Resume Next
        If DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        If e.KeyCode = Keys.Down Then
            Schreibe_Paketinfo_Daten()
        ElseIf e.KeyCode = Keys.Up Then
            Schreibe_Paketinfo_Daten()
        ElseIf e.KeyCode = Keys.PageDown Then
            Schreibe_Paketinfo_Daten()
        ElseIf e.KeyCode = Keys.PageUp Then
            Schreibe_Paketinfo_Daten()
        End If
    End Sub

    ''' <summary>
    ''' Both date boxes share this handler. SelectAll lets typing replace the old date, and the
    ''' yellow background marks the active box until LostFocus resets it.
    ''' </summary>
    Private Sub vonDatum_TextBox_GotFocus(sender As Object, e As EventArgs) Handles vonDatum_TextBox.GotFocus, bisDatum_TextBox.GotFocus
        On Error Resume Next
        If sender.Equals(vonDatum_TextBox) Then
            vonDatum_TextBox.SelectAll()
            vonDatum_TextBox.BackColor = Color.LightYellow
        ElseIf sender.Equals(bisDatum_TextBox) Then
            bisDatum_TextBox.SelectAll()
            bisDatum_TextBox.BackColor = Color.LightYellow
        End If
    End Sub

    ''' <summary>
    ''' Enter is swallowed here. A comma becomes a period before the filter runs, so "1,2,2024" is
    ''' entered as "1.2.2024".
    ''' </summary>
    Private Sub vonDatum_TextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles vonDatum_TextBox.KeyPress, bisDatum_TextBox.KeyPress
        On Error Resume Next
        If e.KeyChar = vbCr Then
            e.KeyChar = vbNullChar
            e.Handled = True
        End If
        If e.KeyChar = "," Then
            e.KeyChar = "."
        End If
        ' Only digits, the period and backspace get through. Every other character is replaced by
        ' vbNullChar and marked handled.
        If e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> "." And e.KeyChar <> vbBack Then
                e.KeyChar = vbNullChar
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter and PageDown move focus forward through a simulated Tab, and PageUp moves it back with
    ''' Shift+Tab.
    ''' </summary>
    Private Sub vonDatum_TextBox_KeyUp(sender As Object, e As KeyEventArgs) Handles vonDatum_TextBox.KeyUp, bisDatum_TextBox.KeyUp
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.PageDown Then
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.PageUp Then
            SendKeys.Send("+{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Listennummer_TextBox is also wired here, but neither branch matches it, so leaving that box
    ''' does nothing in this handler.
    ''' </summary>
    Private Sub vonDatum_TextBox_LostFocus(sender As Object, e As EventArgs) Handles vonDatum_TextBox.LostFocus, bisDatum_TextBox.LostFocus, Listennummer_TextBox.LostFocus
        Dim Dat_Dat As Date
        Dim Datum_Str As String

        On Error GoTo ERR_Sub

        If sender.Equals(vonDatum_TextBox) Then
            Datum_Str = vonDatum_TextBox.Text
            ' Text that IsDate accepts is rewritten as dd.MM.yyyy. Under a day-first culture
            ' "3.4.2024" becomes "03.04.2024". Unparseable text is erased, and an empty box stays
            ' empty.
            If Len(Datum_Str) > 0 Then
                If Not IsDate(Datum_Str) Then
                    vonDatum_TextBox.Text = ""
                Else
                    Dat_Dat = CType(Datum_Str, Date)
                    vonDatum_TextBox.Text = Dat_Dat.ToString("dd.MM.yyyy")
                End If
            End If
            ' When ActivIndex is 0 it exits after normalising but before the colour reset and
            ' relisting, so the box stays yellow. Otherwise auflisten_flag is set to 2 here before
            ' Aufträge_Auflisten runs, and focus moves on to the to-date box.
            If ActivIndex = 0 Then Exit Sub
            vonDatum_TextBox.BackColor = Color.White
            auflisten_flag = 2
            Aufträge_Auflisten()
            bisDatum_TextBox.Select()
        ElseIf sender.Equals(bisDatum_TextBox) Then
            Datum_Str = bisDatum_TextBox.Text
            If Len(Datum_Str) > 0 Then
                If Not IsDate(Datum_Str) Then
                    bisDatum_TextBox.Text = ""
                Else
                    Dat_Dat = CType(Datum_Str, Date)
                    bisDatum_TextBox.Text = Dat_Dat.ToString("dd.MM.yyyy")
                End If
            End If
            If ActivIndex = 0 Then Exit Sub
            bisDatum_TextBox.BackColor = Color.White
            ' The to-date box uses flag 3 for the same listing call, and focus moves on to
            ' Land_TextBox.
            auflisten_flag = 3
            Aufträge_Auflisten()
            Land_TextBox.Select()
        End If
Exit_Sub:
        Exit Sub
ERR_Sub:
        ShowError()
        Resume Exit_Sub
    End Sub

    ''' <summary>
    ''' Highlights whichever of the four boxes received focus.
    ''' </summary>
    Private Sub Land_TextBox_GotFocus(sender As Object, e As EventArgs) Handles Land_TextBox.GotFocus, Plz_Textbox.GotFocus, Ort_TextBox.GotFocus, Listennummer_TextBox.GotFocus
        On Error Resume Next
        If sender.Equals(Land_TextBox) Then
            Land_TextBox.Select()
            Land_TextBox.BackColor = Color.LightYellow
        ElseIf sender.Equals(Plz_Textbox) Then
            Plz_Textbox.Select()
            Plz_Textbox.BackColor = Color.LightYellow
        ElseIf sender.Equals(Ort_TextBox) Then
            Ort_TextBox.Select()
            Ort_TextBox.BackColor = Color.LightYellow
        ElseIf sender.Equals(Listennummer_TextBox) Then
            Listennummer_TextBox.Select()
            Listennummer_TextBox.BackColor = Color.LightYellow
        End If
    End Sub

    ''' <summary>
    ''' The key is uppercased before the test, so lowercase letters are accepted as capitals. Only A
    ''' to Z and backspace pass, which also blocks Enter.
    ''' </summary>
    Private Sub Land_TextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Land_TextBox.KeyPress
        On Error Resume Next
        e.KeyChar = UCase(e.KeyChar)
        If e.KeyChar < "A" Or e.KeyChar > "Z" Then
            If e.KeyChar <> vbBack Then
                e.KeyChar = vbNullChar
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The postcode box accepts any key in uppercase except Enter.
    ''' </summary>
    Private Sub Plz_Textbox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Plz_Textbox.KeyPress
        On Error Resume Next
        e.KeyChar = UCase(e.KeyChar)
        If e.KeyChar = vbCr Then
            e.KeyChar = vbNullChar
            e.Handled = True
        End If
    End Sub

    Private Sub Ort_TextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Ort_TextBox.KeyPress
        On Error Resume Next
        If e.KeyChar = vbCr Then
            e.KeyChar = vbNullChar
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Navigation matches the date boxes. Enter is still seen in KeyUp even though KeyPress
    ''' swallowed it.
    ''' </summary>
    Private Sub Land_TextBox_KeyUp(sender As Object, e As KeyEventArgs) Handles Land_TextBox.KeyUp, Plz_Textbox.KeyUp, Ort_TextBox.KeyUp
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.PageDown Then
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.PageUp Then
            SendKeys.Send("+{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' The three search boxes exclude each other: focusing one clears the other two, so only one
    ''' criterion is visible at a time.
    ''' </summary>
    Private Sub Lieferscheinnummer_Textbox_GotFocus(sender As Object, e As EventArgs) Handles Lieferscheinnummer_Textbox.GotFocus
        On Error Resume Next
        Rechnungsnummer_Textbox.Text = ""
        Paketscheinnummer_TextBox.Text = ""
        Lieferscheinnummer_Textbox.BackColor = Color.LightYellow
        Lieferscheinnummer_Textbox.Select()
    End Sub

    Private Sub Rechnungsnummer_Textbox_GotFocus(sender As Object, e As EventArgs) Handles Rechnungsnummer_Textbox.GotFocus
        On Error Resume Next
        Lieferscheinnummer_Textbox.Text = ""
        Paketscheinnummer_TextBox.Text = ""
        Rechnungsnummer_Textbox.BackColor = Color.LightYellow
        Rechnungsnummer_Textbox.Select()
    End Sub

    Private Sub Paketscheinnummer_TextBox_GotFocus(sender As Object, e As EventArgs) Handles Paketscheinnummer_TextBox.GotFocus
        On Error Resume Next
        Lieferscheinnummer_Textbox.Text = ""
        Rechnungsnummer_Textbox.Text = ""
        Paketscheinnummer_TextBox.BackColor = Color.LightYellow
        Paketscheinnummer_TextBox.Select()
    End Sub

    ''' <summary>
    ''' Swallows Enter in all four number boxes. The search is started in KeyUp instead.
    ''' </summary>
    Private Sub Lieferscheinnummer_Textbox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Lieferscheinnummer_Textbox.KeyPress, Rechnungsnummer_Textbox.KeyPress, Paketscheinnummer_TextBox.KeyPress, Listennummer_TextBox.KeyPress
        On Error Resume Next
        If e.KeyChar = vbCr Then
            e.KeyChar = vbNullChar
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' On Enter all three Ausw_Name fields are cleared, and only the one matching the sender
    ''' receives its trimmed text before Globale_Suche runs. Blank or whitespace-only text starts no
    ''' search. Listennummer_TextBox shares this handler but matches no branch, so Enter there only
    ''' clears the three fields.
    ''' </summary>
    Private Sub Lieferscheinnummer_Textbox_KeyUp(sender As Object, e As KeyEventArgs) Handles Lieferscheinnummer_Textbox.KeyUp, Rechnungsnummer_Textbox.KeyUp, Paketscheinnummer_TextBox.KeyUp, Listennummer_TextBox.KeyUp
        If e.KeyCode = Keys.Enter Then
            Ausw_Name1 = ""
            Ausw_Name2 = ""
            Ausw_Name3 = ""
            If sender.Equals(Lieferscheinnummer_Textbox) Then
                If Len(Trim(Lieferscheinnummer_Textbox.Text)) > 0 Then
                    Ausw_Name1 = Trim(Lieferscheinnummer_Textbox.Text)
                    Globale_Suche(Ausw_Name1)
                    Lieferscheinnummer_Textbox.Select()
                End If
            ElseIf sender.Equals(Rechnungsnummer_Textbox) Then
                If Len(Trim(Rechnungsnummer_Textbox.Text)) > 0 Then
                    Ausw_Name2 = Trim(Rechnungsnummer_Textbox.Text)
                    Globale_Suche(Ausw_Name2)
                    Rechnungsnummer_Textbox.Select()
                End If
            ElseIf sender.Equals(Paketscheinnummer_TextBox) Then
                If Len(Trim(Paketscheinnummer_TextBox.Text)) > 0 Then
                    Ausw_Name3 = Trim(Paketscheinnummer_TextBox.Text)
                    Globale_Suche(Ausw_Name3)
                    Paketscheinnummer_TextBox.Select()
                End If
            End If
        Else
            If e.KeyCode = Keys.PageDown Then
                SendKeys.Send("{TAB}")
            ElseIf e.KeyCode = Keys.PageUp Then
                SendKeys.Send("+{TAB}")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restores the white background that the GotFocus handler replaced with yellow.
    ''' </summary>
    Private Sub Lieferscheinnummer_Textbox_LostFocus(sender As Object, e As EventArgs) Handles Lieferscheinnummer_Textbox.LostFocus
        On Error Resume Next
        Lieferscheinnummer_Textbox.BackColor = Color.White
    End Sub

End Class
