' Reads the filter fields of the order form, turns them into one Jet SQL query over the archive
' table of the selected client, and shows the result in DataGridView1. The dates are checked first
' and the text filters are copied into the shared Ausw_ fields. The query then gets its clauses in
' a fixed order, each one joined with WHERE or AND depending on which filters came before it. The
' result is filled into a DataSet over OleDb and bound to the grid, and the first row is selected.
' Any runtime error skips the rest and ends in the err1 handler.
Imports System.Data.OleDb

Partial Friend Class DPD_WebForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal, e.g. a'b
    ''' becomes a''b; other characters, including %, pass unchanged.
    ''' </summary>
    Private Shared Function SQL_Text(ByVal Wert As String) As String
        Return Replace(Wert, "'", "''")
    End Function

    ''' <summary>
    ''' Runs the whole search on the current state of the form controls; the query text is kept in
    ''' SQL_AuswStr_Archiv after the call.
    ''' </summary>
    Public Sub Aufträge_Auflisten()
        Dim Suchbegriff As String
        Dim Suchfeld As String
        Dim DPDConnection As OleDbConnection
        Dim DPDDataAdapter As OleDbDataAdapter
        Dim stat_Where As Integer
        Dim Auftragsdaten As New DataSet
        Dim MandantenIndex As Integer
        Dim Mandanten_Name As String
        Dim Recordset1 As New ADODB.Recordset
        Dim Spalte As Integer
        ' From here any runtime error, such as no selected client or a non-numeric list number,
        ' jumps to err1 without changing the grid further.
        On Error GoTo err1

        ' The date fields are shared, so they are cleared first; otherwise a date from an earlier
        ' search would stay active after its box was emptied.
        AuswDatum1 = ""
        AuswDatum2 = ""
        ' An empty box means no lower bound, while an invalid entry stops the search and puts
        ' focus back on the box.
        If Len(vonDatum_TextBox.Text) > 0 Then
            If Not IsDate(vonDatum_TextBox.Text) Then
                MsgBox("Zuerst ein gültiges Datum eingegeben", MsgBoxStyle.Information)
                vonDatum_TextBox.Select()
                Exit Sub
            Else
                AuswDatum1 = vonDatum_TextBox.Text
            End If
        End If
        If Len(bisDatum_TextBox.Text) > 0 Then
            If Not IsDate(bisDatum_TextBox.Text) Then
                MsgBox("Zuerst ein gültiges Datum eingegeben", MsgBoxStyle.Information)
                bisDatum_TextBox.Select()
                Exit Sub
            Else
                AuswDatum2 = bisDatum_TextBox.Text
            End If
        End If
        ' Only checked when both boxes are filled; both strings already passed IsDate, so CDate
        ' cannot fail here.
        If Len(vonDatum_TextBox.Text) > 0 And Len(bisDatum_TextBox.Text) > 0 Then
            If CDate(AuswDatum1) > CDate(AuswDatum2) Then
                MsgBox("<von Datum> ist grösser als <bis Datum>", MsgBoxStyle.Information)
                vonDatum_TextBox.Select()
                Exit Sub
            End If
        End If
        ' Each Ausw_ field holds one filter, and the empty string means the filter is off; the
        ' clause builders below test only Len.
        If Len(Land_TextBox.Text) > 0 Then
            Ausw_Land = Land_TextBox.Text
        Else
            Ausw_Land = ""
        End If
        If Len(Plz_Textbox.Text) > 0 Then
            Ausw_Plz = Plz_Textbox.Text
        Else
            Ausw_Plz = ""
        End If
        If Len(Ort_TextBox.Text) > 0 Then
            Ausw_Ort = Ort_TextBox.Text
        Else
            Ausw_Ort = ""
        End If
        If Len(Lieferscheinnummer_Textbox.Text) > 0 Then
            Ausw_Lieferscheinnummer = Lieferscheinnummer_Textbox.Text
        Else
            Ausw_Lieferscheinnummer = ""
        End If
        If Len(Rechnungsnummer_Textbox.Text) > 0 Then
            Ausw_Rechnungsnummer = Rechnungsnummer_Textbox.Text
        Else
            Ausw_Rechnungsnummer = ""
        End If
        If Len(Listennummer_TextBox.Text) > 0 Then
            Ausw_Listennummer = Listennummer_TextBox.Text
        Else
            Ausw_Listennummer = ""
        End If
        If Len(Paketscheinnummer_TextBox.Text) > 0 Then
            Ausw_Paketscheinnummer = Paketscheinnummer_TextBox.Text
        Else
            Ausw_Paketscheinnummer = ""
        End If
        Suchbegriff = ""
        Suchfeld = ""
        ' The free search needs both a field name and a term; only the term is trimmed.
        If Len(Seek_ComboBox.Text) > 0 And Len(Seek_TextBox.Text) > 0 Then
            Suchbegriff = Trim(Seek_TextBox.Text)
            Suchfeld = Seek_ComboBox.Text
        End If

        MandantenIndex = Combo_Mandant.SelectedIndex
        ' The table name comes from List2 at the same index as the client combo plus "_Tabelle",
        ' e.g. item X gives X_Tabelle; with no selection the index is -1 and the lookup raises an
        ' error.
        Mandanten_Name = List2.Items(MandantenIndex) + "_Tabelle"
        SQL_AuswStr_Archiv = "SELECT * FROM " + Mandanten_Name

        ' stat_Where records whether a date clause already opened WHERE; later blocks also check
        ' the filters appended before them, so a new filter must be placed in this order and added
        ' to the conditions of all blocks after it.
        stat_Where = 0
        If Len(AuswDatum1) > 0 And Len(AuswDatum2) > 0 Then
            ' The dates are written as Jet date literals in month/day/year order between # signs,
            ' so the query does not depend on the local date format.
            SQL_AuswStr_Archiv = SQL_AuswStr_Archiv + " WHERE [Datum] >= " + Format(CDate(AuswDatum1), "\#M\/d\/yyyy#") + " And [Datum] <= " + Format(CDate(AuswDatum2), "\#M\/d\/yyyy#")
            stat_Where = 1
        Else
            If Len(AuswDatum1) > 0 Then
                SQL_AuswStr_Archiv = SQL_AuswStr_Archiv + " WHERE [Datum] >= " + Format(CDate(AuswDatum1), "\#M\/d\/yyyy#")
                stat_Where = 1
            Else
                If Len(AuswDatum2) > 0 Then
                    SQL_AuswStr_Archiv = SQL_AuswStr_Archiv + " WHERE [Datum] <= " + Format(CDate(AuswDatum2), "\#M\/d\/yyyy#")
                    stat_Where = 1
                End If
            End If
        End If
        If Len(Ausw_Land) > 0 Then
            If stat_Where = 1 Then
                SQL_AuswStr_Archiv = SQL_AuswStr_Archiv + " AND [Land]= '" + SQL_Text(Ausw_Land) + "'"
            Else
                SQL_AuswStr_Archiv = SQL_AuswStr_Archiv + " WHERE [Land]= '" + SQL_Text(Ausw_Land) + "'"
            End If
        End If
        If Len(Ausw_Plz) > 0 Then
            If stat_Where = 1 Or Len(Ausw_Land) > 0 Then
                SQL_AuswStr_Archiv = SQL_AuswStr_Archiv + " AND [Plz] = '" + SQL_Text(Ausw_Plz) + "'"
            Else
                SQL_AuswStr_Archiv = SQL_AuswStr_Archiv + " WHERE [Plz] = '" + SQL_Text(Ausw_Plz) + "'"
            End If
        End If
        If Len(Ausw_Ort) > 0 Then
            If stat_Where = 1 Or Len(Ausw_Land) > 0 Or Len(Ausw_Plz) > 0 Then
                ' A term containing % is compared with LIKE and otherwise with =, so Zür% finds
                ' every place that starts with Zür.
                If InStr(1, Ausw_Ort, "%") >= 1 Then
                    SQL_AuswStr_Archiv = SQL_AuswStr_Archiv + " AND [Ort] LIKE '" + SQL_Text(Ausw_Ort) + "'"
                Else
                    SQL_AuswStr_Archiv = SQL_AuswStr_Archiv + " AND [Ort] = '" + SQL_Text(Ausw_Ort) + "'"
                End If
            Else
                If InStr(1, Ausw_Ort, "%") >= 1 Then
                    SQL_AuswStr_Archiv = SQL_AuswStr_Archiv + " WHERE [Ort] LIKE '" + SQL_Text(Ausw_Ort) + "'"
                Else
                    SQL_AuswStr_Archiv = SQL_AuswStr_Archiv + " WHERE [Ort] = '" + SQL_Text(Ausw_Ort) + "'"
                End If
            End If
        End If
        If Len(Ausw_Lieferscheinnummer) > 0 Then
            If stat_Where = 1 Or Len(Ausw_Land) > 0 Or Len(Ausw_Plz) > 0 Or Len(Ausw_Ort) > 0 Then
                SQL_AuswStr_Archiv = SQL_AuswStr_Archiv + " AND [Lieferscheinnummer] = '" + SQL_Text(Ausw_Lieferscheinnummer) + "'"
            Else
                SQL_AuswStr_Archiv = SQL_AuswStr_Archiv + " WHERE [Lieferscheinnummer] = '" + SQL_Text(Ausw_Lieferscheinnummer) + "'"
            End If
        End If
        If Len(Ausw_Rechnungsnummer) > 0 Then
            If stat_Where = 1 Or Len(Ausw_Land) > 0 Or Len(Ausw_Plz) > 0 Or Len(Ausw_Ort) > 0 Or Len(Ausw_Lieferscheinnummer) > 0 Then
                SQL_AuswStr_Archiv = SQL_AuswStr_Archiv + " AND [Rechnungsnummer] = '" + SQL_Text(Ausw_Rechnungsnummer) + "'"
            Else
                SQL_AuswStr_Archiv = SQL_AuswStr_Archiv + " WHERE [Rechnungsnummer] = '" + SQL_Text(Ausw_Rechnungsnummer) + "'"
            End If
        End If
        If Len(Ausw_Listennummer) > 0 Then
            If stat_Where = 1 Or Len(Ausw_Land) > 0 Or Len(Ausw_Plz) > 0 Or Len(Ausw_Ort) > 0 Or Len(Ausw_Lieferscheinnummer) > 0 Or Len(Ausw_Rechnungsnummer) > 0 Then
                ' The list number is compared as a number, e.g. 0042 becomes 42; text that CLng
                ' cannot convert raises an error and no query is run.
                SQL_AuswStr_Archiv = SQL_AuswStr_Archiv + " AND [Listennummer] = " + CStr(CLng(Ausw_Listennummer))
            Else
                SQL_AuswStr_Archiv = SQL_AuswStr_Archiv + " WHERE [Listennummer] = " + CStr(CLng(Ausw_Listennummer))
            End If
        End If
        If Len(Ausw_Paketscheinnummer) > 0 Then
            ' The package number is escaped once and compared with all twenty columns,
            ' Paketscheinnummer1 to 10 and R_Paketscheinnummer1 to 10; the parentheses keep the
            ' ORs from mixing with the AND clauses around them.
            Dim Paket_Str As String = SQL_Text(Ausw_Paketscheinnummer)
            If stat_Where = 1 Or Len(Ausw_Land) > 0 Or Len(Ausw_Plz) > 0 Or Len(Ausw_Ort) > 0 Or Len(Ausw_Lieferscheinnummer) > 0 Or Len(Ausw_Rechnungsnummer) > 0 Or Len(Ausw_Listennummer) > 0 Then
                SQL_AuswStr_Archiv = SQL_AuswStr_Archiv + " AND ([Paketscheinnummer1] = '" + Paket_Str + "' OR [Paketscheinnummer2]= '" + Paket_Str + "' OR [Paketscheinnummer3]= '" + Paket_Str + "' OR [Paketscheinnummer4]= '" + Paket_Str + "' OR [Paketscheinnummer5]= '" + Paket_Str + "' OR [Paketscheinnummer6]= '" + Paket_Str + "' OR [Paketscheinnummer7]= '" + Paket_Str + "' OR [Paketscheinnummer8]= '" + Paket_Str + "' OR [Paketscheinnummer9]= '" + Paket_Str + "' OR [Paketscheinnummer10]= '" + Paket_Str + "' OR [R_Paketscheinnummer1] = '" + Paket_Str + "' OR [R_Paketscheinnummer2]= '" + Paket_Str + "' OR [R_Paketscheinnummer3]= '" + Paket_Str + "' OR [R_Paketscheinnummer4]= '" + Paket_Str + "' OR [R_Paketscheinnummer5]= '" + Paket_Str + "' OR [R_Paketscheinnummer6]= '" + Paket_Str + "' OR [R_Paketscheinnummer7]= '" + Paket_Str + "' OR [R_Paketscheinnummer8]= '" + Paket_Str + "' OR [R_Paketscheinnummer9]= '" + Paket_Str + "' OR [R_Paketscheinnummer10]= '" + Paket_Str + "')"
            Else
                SQL_AuswStr_Archiv = SQL_AuswStr_Archiv + " WHERE ([Paketscheinnummer1] = '" + Paket_Str + "' OR [Paketscheinnummer2]= '" + Paket_Str + "' OR [Paketscheinnummer3]= '" + Paket_Str + "' OR [Paketscheinnummer4]= '" + Paket_Str + "' OR [Paketscheinnummer5]= '" + Paket_Str + "' OR [Paketscheinnummer6]= '" + Paket_Str + "' OR [Paketscheinnummer7]= '" + Paket_Str + "' OR [Paketscheinnummer8]= '" + Paket_Str + "' OR [Paketscheinnummer9]= '" + Paket_Str + "' OR [Paketscheinnummer10]= '" + Paket_Str + "' OR [R_Paketscheinnummer1] = '" + Paket_Str + "' OR [R_Paketscheinnummer2]= '" + Paket_Str + "' OR [R_Paketscheinnummer3]= '" + Paket_Str + "' OR [R_Paketscheinnummer4]= '" + Paket_Str + "' OR [R_Paketscheinnummer5]= '" + Paket_Str + "' OR [R_Paketscheinnummer6]= '" + Paket_Str + "' OR [R_Paketscheinnummer7]= '" + Paket_Str + "' OR [R_Paketscheinnummer8]= '" + Paket_Str + "' OR [R_Paketscheinnummer9]= '" + Paket_Str + "' OR [R_Paketscheinnummer10]= '" + Paket_Str + "')"
            End If
        End If


        ' The free search is the last filter, so its condition lists all eight earlier ones; the
        ' field name is placed in brackets as typed, while only the term is escaped.
        If Len(Suchbegriff) > 0 Then
            If stat_Where = 1 Or Len(Ausw_Land) > 0 Or Len(Ausw_Plz) > 0 Or Len(Ausw_Ort) > 0 Or Len(Ausw_Lieferscheinnummer) > 0 Or Len(Ausw_Rechnungsnummer) > 0 Or Len(Ausw_Listennummer) > 0 Or Len(Ausw_Paketscheinnummer) > 0 Then
                If InStr(1, Suchbegriff, "%") >= 1 Then
                    SQL_AuswStr_Archiv = SQL_AuswStr_Archiv + " AND [" + Suchfeld + "] LIKE '" + SQL_Text(Suchbegriff) + "'"
                Else
                    SQL_AuswStr_Archiv = SQL_AuswStr_Archiv + " AND [" + Suchfeld + "] = '" + SQL_Text(Suchbegriff) + "'"
                End If
            Else
                If InStr(1, Suchbegriff, "%") >= 1 Then
                    SQL_AuswStr_Archiv = SQL_AuswStr_Archiv + " WHERE [" + Suchfeld + "] LIKE '" + SQL_Text(Suchbegriff) + "'"
                Else
                    SQL_AuswStr_Archiv = SQL_AuswStr_Archiv + " WHERE [" + Suchfeld + "] = '" + SQL_Text(Suchbegriff) + "'"
                End If
            End If
        End If
        ' Newest orders come first.
        SQL_AuswStr_Archiv = SQL_AuswStr_Archiv + " ORDER BY [Datum] DESC"
        SetHourGlass(Me)
        ' The table is opened by name on ArchivCurrentDB and closed at once without reading rows,
        ' so a failure to open it reaches err1 before the grid is cleared.
        Recordset1.Open(Mandanten_Name, ArchivCurrentDB, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic) ' Öffnen des Recordsets
        Recordset1.Close()     ' und Schliessen des Archiv-Recordsets
        ' The old binding is removed before the new fill.
        With DataGridView1
            .DataSource = Nothing
            .Refresh()
            .Select()
        End With
        ' A separate OleDb connection is used for the fill; because it is not opened here, Fill
        ' opens it and closes it again.
        DPDConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + ArchivName + ";")
        DPDDataAdapter = New OleDbDataAdapter(SQL_AuswStr_Archiv, DPDConnection)
        DPDDataAdapter.Fill(Auftragsdaten, "Archiv")

        With DataGridView1
            .DataSource = Auftragsdaten
            .DataMember = "Archiv"
            ' The new columns hide the last ten again, as at the start.
            For Spalte = .Columns.Count - 10 To .Columns.Count - 1
                ' The range assumes at least ten columns, e.g. with 30 columns indexes 20 to 29
                ' are hidden; with fewer than ten the index turns negative and the error goes to
                ' err1.
                .Columns(Spalte).Visible = False
            Next
        End With
        ' The stored column layout, the row selection and the package info are only updated when
        ' the query returned rows.
        If DataGridView1.RowCount > 0 Then
            Load_Spalten_Conf()
            DataGridView1.Rows(0).Selected = True
            Schreibe_Paketinfo_Daten()
            DataGridView1.Select()
        End If
        ' The normal path restores the cursor here, before leaving through Ende.
        ResetMouse(Me)
Ende:
        Exit Sub
' Restores the cursor set by SetHourGlass and shows the error; Resume Ende clears the error state
' and leaves the method.
err1:
        ResetMouse(Me)
        ShowError()
        Resume Ende
    End Sub

End Class
