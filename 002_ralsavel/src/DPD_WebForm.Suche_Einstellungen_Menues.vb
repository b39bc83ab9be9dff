' Stores three user settings as text files in the folder actpfad: grid column widths, the last
' selected client index and the last search field name, one value per line. It also handles the
' search panel. A delivery note, invoice or parcel number is looked up in each client's table
' listed in List2. Depending on where it is found, the orders are listed or the client selection
' changes. The filter boxes and reset button call Aufträge_Auflisten after setting the shared
' auflisten_flag: 4 for a search hit, 5 for typed filters and 6 for reset. Each Load method reads
' back, in the same order, what its Save counterpart wrote.
Imports System.IO

Partial Class DPD_WebForm
    Inherits System.Windows.Forms.Form

    Public Sub Save_Spalten_Conf()
        'Spaltenbreiten speichern

        On Error GoTo L1

        ' The file name is appended to actpfad, with a backslash added only when actpfad lacks
        ' one. For example, "C:\Daten" and "C:\Daten\" both give "C:\Daten\pvlg_spalten.txt". An
        ' empty actpfad makes Mid start at 0, which raises an error that goes to L1.
        Dim Speicherpfad As String
        If Mid(actpfad, Len(actpfad), 1) <> "\" Then
            Speicherpfad = actpfad & "\pvlg_spalten.txt"
        Else
            Speicherpfad = actpfad & "pvlg_spalten.txt"
        End If

        Dim SW_file As StreamWriter
        Dim i As Integer

        ' A new StreamWriter on this path replaces any earlier content of the file.
        SW_file = New StreamWriter(Speicherpfad)

        ' Starts at column 1, so column 0 is never saved. A grid with 5 columns writes 4 lines,
        ' for columns 1 to 4. Load_Spalten_Conf reads them back by position, so the grid's column
        ' order must be the same when they are loaded.
        For i = 1 To (Me.DataGridView1.Columns.Count) - 1
            SW_file.WriteLine(Me.DataGridView1.Columns(i).Width)
        Next
        SW_file.Close()
        ' Reached only when every width was written; the error path shows no "Ok".
        Call MsgBox("Ok", vbInformation)

L0:
        Exit Sub
L1:
        ErrorStr = Err.Number
        ' VB error 53 (file not found) is ignored without a message. All other errors, 76 (path not
        ' found) among them, close the writer and are reported.
        If ErrorStr <> "53" Then
            If SW_file IsNot Nothing Then SW_file.Close()
            Call ShowError()
        End If
        ' Resume clears the pending error and leaves through L0.
        Resume L0
    End Sub
    Public Sub Load_Spalten_Conf()
        'Spaltenbreiten laden

        On Error GoTo L1

        Dim Speicherpfad As String
        If Mid(actpfad, Len(actpfad), 1) <> "\" Then
            Speicherpfad = actpfad & "\pvlg_spalten.txt"
        Else
            Speicherpfad = actpfad & "pvlg_spalten.txt"
        End If

        Dim fe As System.IO.StreamReader
        ' A missing file or folder raises error 53 or 76, which L1 ignores, so the grid keeps its
        ' current widths.
        fe = System.IO.File.OpenText(Speicherpfad)
        Dim i As Integer
        Dim s As String

        For i = 1 To (Me.DataGridView1.Columns.Count) - 1
            ' Lines are matched to columns by position. A non-numeric line makes CLng fail.
            ' Columns before it keep the loaded widths, and the error is reported through
            ' ShowError.
            s = fe.ReadLine()
            Me.DataGridView1.Columns(i).Width = CLng(s)
        Next
        fe.Close()
        ' Redraws the grid so the new widths show at once.
        DataGridView1.Refresh()

L0:
        Exit Sub
L1:
        ErrorStr = Err.Number
        If ErrorStr <> "53" And ErrorStr <> "76" Then
            If fe IsNot Nothing Then fe.Close()
            Call ShowError()
        End If
        Resume L0
    End Sub
    Private Sub Button3_Click(sender As Object, e As System.EventArgs)

        'Datei für Spaltenbreitenspeicherung löschen

        On Error Resume Next

        Dim zielpfad As String
        If Mid(actpfad, Len(actpfad), 1) <> "\" Then
            zielpfad = actpfad & "\pvlg_spalten.txt"
        Else
            zielpfad = actpfad & "pvlg_spalten.txt"
        End If
        ' On Error Resume Next skips a failing Kill, for example when the file does not exist, so
        ' "OK" is shown either way.
        Kill(zielpfad)
        Call MsgBox("OK", vbInformation)
    End Sub
    Public Sub Save_Mandant()
        'Letzten Mandant speichern

        On Error GoTo L1
        Dim Speicherpfad As String
        If Mid(actpfad, Len(actpfad), 1) <> "\" Then
            Speicherpfad = actpfad & "\pvlg_mandant.txt"
        Else
            Speicherpfad = actpfad & "pvlg_mandant.txt"
        End If

        Dim SW_file As StreamWriter

        ' Overwrites the file with a single line.
        SW_file = New StreamWriter(Speicherpfad)
        Dim mandant As Integer
        ' SelectedIndex is -1 when no client is selected, and it is then stored as "-1".
        mandant = Combo_Mandant.SelectedIndex
        SW_file.WriteLine(CStr(mandant))
        SW_file.Close()
L0:
        Exit Sub
L1:
        ErrorStr = Err.Number
        If ErrorStr <> "53" And ErrorStr <> "76" Then
            If SW_file IsNot Nothing Then SW_file.Close()
            Call ShowError()
        End If
        Resume L0
    End Sub
    Public Sub Load_Mandant()
        'Letzten Mandant laden
        On Error GoTo L1
        Dim Speicherpfad As String
        If Mid(actpfad, Len(actpfad), 1) <> "\" Then
            Speicherpfad = actpfad & "\pvlg_mandant.txt"
        Else
            Speicherpfad = actpfad & "pvlg_mandant.txt"
        End If
        Dim fe As System.IO.StreamReader
        fe = System.IO.File.OpenText(Speicherpfad)
        Dim mandant As String
        ' An empty file makes ReadLine return Nothing. Len of Nothing is 0, so the current
        ' selection stays unchanged.
        mandant = fe.ReadLine()
        fe.Close()
        If Len(mandant) > 0 Then
            ' The text is converted to an integer index. "-1" clears the selection. A number
            ' outside the item range raises an error that is not 53 or 76, so ShowError reports
            ' it.
            Combo_Mandant.SelectedIndex = mandant
        End If
L0:
        Exit Sub
L1:
        ErrorStr = Err.Number
        If ErrorStr <> "53" And ErrorStr <> "76" Then
            Call ShowError()
        End If
        Resume L0
    End Sub
    ''' <summary>
    ''' Builds FilterAuswStr from whichever Ausw_Name field is filled. The search buttons clear all
    ''' three and fill one, but if several were set, the later blocks overwrite the earlier ones and
    ''' Ausw_Name3 wins.
    ''' </summary>
    Private Sub Globale_Suche(ByVal Feldname As String)
        Dim Gefunden As Integer
        Dim SQLStr As String
        Dim ActTabDef As String
        Dim actMandant As Integer
        Dim MandantenIndex As Integer
        Dim rs1 As New ADODB.Recordset
        On Error GoTo L1

        If Len(Ausw_Name1) > 0 Then
            ' Single quotes are doubled to keep the value inside the SQL literal. For example,
            ' O'Neil becomes 'O''Neil'.
            FilterAuswStr = "[Lieferscheinnummer]= '" + Replace(Ausw_Name1, "'", "''") + "'"
        End If
        If Len(Ausw_Name2) <> 0 Then
            FilterAuswStr = "[Rechnungsnummer]= '" + Replace(Ausw_Name2, "'", "''") + "'"
        End If
        If Len(Ausw_Name3) > 0 Then
            Dim Wert3 As String = Replace(Ausw_Name3, "'", "''")
            ' The parcel number is compared with 20 Paketscheinnummer and 20 R_Paketscheinnummer
            ' columns. The text is built in three assignments. Each one ends with Wert3, and the
            ' next one starts with the closing quote. The result is one OR chain of 40 comparisons
            ' that ends with a closing quote.
            FilterAuswStr = "[Paketscheinnummer1]= '" + Wert3 + "' OR" _
                + " [Paketscheinnummer2]= '" + Wert3 + "' OR" _
                + " [Paketscheinnummer3]= '" + Wert3 + "' OR" _
                + " [Paketscheinnummer4]= '" + Wert3 + "' OR" _
                + " [Paketscheinnummer5]= '" + Wert3 + "' OR" _
                + " [Paketscheinnummer6]= '" + Wert3 + "' OR" _
                + " [Paketscheinnummer7]= '" + Wert3 + "' OR" _
                + " [Paketscheinnummer8]= '" + Wert3 + "' OR" _
                + " [Paketscheinnummer9]= '" + Wert3 + "' OR" _
                + " [Paketscheinnummer10]= '" + Wert3 + "' OR" _
                + " [Paketscheinnummer11]= '" + Wert3 + "' OR" _
                + " [Paketscheinnummer12]= '" + Wert3 + "' OR" _
                + " [Paketscheinnummer13]= '" + Wert3 + "' OR" _
                + " [Paketscheinnummer14]= '" + Wert3 + "' OR" _
                + " [Paketscheinnummer15]= '" + Wert3 + "' OR" _
                + " [Paketscheinnummer16]= '" + Wert3 + "' OR" _
                + " [Paketscheinnummer17]= '" + Wert3 + "' OR" _
                + " [Paketscheinnummer18]= '" + Wert3 + "' OR" _
                + " [Paketscheinnummer19]= '" + Wert3 + "' OR" _
                + " [Paketscheinnummer20]= '" + Wert3
            FilterAuswStr = FilterAuswStr + "' OR" _
                + " [R_Paketscheinnummer1]= '" + Wert3 + "' OR" _
                + " [R_Paketscheinnummer2]= '" + Wert3 + "' OR" _
                + " [R_Paketscheinnummer3]= '" + Wert3 + "' OR" _
                + " [R_Paketscheinnummer4]= '" + Wert3 + "' OR" _
                + " [R_Paketscheinnummer5]= '" + Wert3 + "' OR" _
                + " [R_Paketscheinnummer6]= '" + Wert3 + "' OR" _
                + " [R_Paketscheinnummer7]= '" + Wert3 + "' OR" _
                + " [R_Paketscheinnummer8]= '" + Wert3 + "' OR" _
                + " [R_Paketscheinnummer9]= '" + Wert3 + "' OR" _
                + " [R_Paketscheinnummer10]= '" + Wert3
            FilterAuswStr = FilterAuswStr + "' OR" _
                + " [R_Paketscheinnummer11]= '" + Wert3 + "' OR" _
                + " [R_Paketscheinnummer12]= '" + Wert3 + "' OR" _
                + " [R_Paketscheinnummer13]= '" + Wert3 + "' OR" _
                + " [R_Paketscheinnummer14]= '" + Wert3 + "' OR" _
                + " [R_Paketscheinnummer15]= '" + Wert3 + "' OR" _
                + " [R_Paketscheinnummer16]= '" + Wert3 + "' OR" _
                + " [R_Paketscheinnummer17]= '" + Wert3 + "' OR" _
                + " [R_Paketscheinnummer18]= '" + Wert3 + "' OR" _
                + " [R_Paketscheinnummer19]= '" + Wert3 + "' OR" _
                + " [R_Paketscheinnummer20]= '" + Wert3 + "'"
        End If

        Gefunden = 0

        ' Client tables are tried in List2 order and the loop stops at the first hit, so
        ' MandantenIndex then holds the index of the matching client.
        For MandantenIndex = 0 To List2.Items.Count - 1
            ' The table name is the list item's text plus "_Tabelle". An item "Firma1" gives
            ' Firma1_Tabelle.
            ActTabDef = List2.Items.Item(MandantenIndex) + "_Tabelle"
            SQLStr = "SELECT * FROM " + ActTabDef + " WHERE (" + FilterAuswStr + ")"
            ' The same rs1 object is reused for every table, so it must be closed on both paths
            ' before the next Open.
            rs1.Open(SQLStr, ArchivCurrentDB, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
            If Not rs1.EOF Then
                Gefunden = 1
                ' Closed before Exit For so the recordset is not left open after a hit.
                rs1.Close()
                Exit For
            End If
            rs1.Close()

        Next

        ' Gefunden stays 0 only when no table matched. MandantenIndex is then List2.Items.Count
        ' and is not used.
        If Gefunden = 0 Then

            Call MsgBox("Kein Auftrag mit den eingegebenen Daten gefunden", vbInformation)

        Else
            ' The current client is read here and later compared with MandantenIndex.
            actMandant = Combo_Mandant.SelectedIndex
            ' Clears the other filters so that only the searched number remains as a criterion for
            ' the following listing.
            vonDatum_TextBox.Text = ""
            bisDatum_TextBox.Text = ""
            Land_TextBox.Text = ""
            Plz_Textbox.Text = ""
            Ort_TextBox.Text = ""
            Listennummer_TextBox.Text = ""
            Seek_ComboBox.SelectedIndex = -1
            Seek_TextBox.Text = ""
            ' Keeps the number field that was searched and clears the other two.
            If Len(Ausw_Name1) > 0 Then
                Rechnungsnummer_Textbox.Text = ""
                Paketscheinnummer_TextBox.Text = ""
            ElseIf Len(Ausw_Name2) > 0 Then
                Lieferscheinnummer_Textbox.Text = ""
                Paketscheinnummer_TextBox.Text = ""
            ElseIf Len(Ausw_Name3) > 0 Then
                Lieferscheinnummer_Textbox.Text = ""
                Rechnungsnummer_Textbox.Text = ""
            End If

            ' List2 and Combo_Mandant must list the clients in the same order, because
            ' MandantenIndex is used as a Combo_Mandant index. If the match is in the current
            ' client, its orders are listed here. Otherwise this method only changes the client
            ' selection and makes no listing call.
            If MandantenIndex = actMandant Then
                auflisten_flag = 4 'Aufträge auflisten
                Aufträge_Auflisten()

            Else
                Combo_Mandant.SelectedIndex = MandantenIndex  'Mandant setzen

            End If
        End If

L0:
        Exit Sub
L1:
        ' Any failure, including a failed Open on a client table, is reported, and the method
        ' exits through L0.
        ShowError()
        Resume L0
    End Sub
    ''' <summary>
    ''' Whitespace-only input starts no search. Surrounding spaces are trimmed, so " 123 " is
    ''' searched as "123".
    ''' </summary>
    Private Sub Such_Button1_Click(sender As System.Object, e As System.EventArgs) Handles Such_Button1.Click
        Ausw_Name1 = ""
        Ausw_Name2 = ""
        Ausw_Name3 = ""
        If Len(Trim(Lieferscheinnummer_Textbox.Text)) > 0 Then
            Ausw_Name1 = Trim(Lieferscheinnummer_Textbox.Text)
            Globale_Suche(Ausw_Name1)
        End If
    End Sub
    Private Sub Such_Button2_Click(sender As System.Object, e As System.EventArgs) Handles Such_Button2.Click
        Ausw_Name1 = ""
        Ausw_Name2 = ""
        Ausw_Name3 = ""
        If Len(Trim(Rechnungsnummer_Textbox.Text)) > 0 Then
            Ausw_Name2 = Trim(Rechnungsnummer_Textbox.Text)
            Globale_Suche(Ausw_Name2)
        End If
    End Sub
    Private Sub Such_Button3_Click(sender As System.Object, e As System.EventArgs) Handles Such_Button3.Click
        Ausw_Name1 = ""
        Ausw_Name2 = ""
        Ausw_Name3 = ""
        If Len(Trim(Paketscheinnummer_TextBox.Text)) > 0 Then
            Ausw_Name3 = Trim(Paketscheinnummer_TextBox.Text)
            Globale_Suche(Ausw_Name3)
        End If
    End Sub
    ''' <summary>
    ''' Sets the field's background back to white when focus leaves it.
    ''' </summary>
    Private Sub Paketscheinnummer_TextBox_LostFocus(sender As System.Object, e As System.EventArgs) Handles Paketscheinnummer_TextBox.LostFocus
        On Error Resume Next
        Paketscheinnummer_TextBox.BackColor = Color.White
    End Sub
    Private Sub Rechnungsnummer_Textbox_LostFocus(sender As System.Object, e As System.EventArgs) Handles Rechnungsnummer_Textbox.LostFocus
        On Error Resume Next
        Rechnungsnummer_Textbox.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' The End statement ends the program at once, even if the form's closing was cancelled.
    ''' </summary>
    Private Sub ProgrammBeendenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
        End
    End Sub
    Private Sub AnfangswerteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AnfangswerteToolStripMenuItem.Click
        ' ShowDialog blocks until the AllgemeinInp window is closed.
        Dim bestellform As New AllgemeinInp
        bestellform.ShowDialog()
    End Sub
    Private Sub ProgrammBeendenToolStripMenuItem_Click_1(sender As System.Object, e As System.EventArgs) Handles ProgrammBeendenToolStripMenuItem.Click
        ' The End statement ends the program at once, even if the form's closing was cancelled.
        Me.Close()
        End
    End Sub
    Private Sub SpaltenbreitenSpeichernToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SpaltenbreitenSpeichernToolStripMenuItem.Click
        Call Save_Spalten_Conf()
    End Sub
    Private Sub DateiFürSpaltenbreitenLöschenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DateiFürSpaltenbreitenLöschenToolStripMenuItem.Click
        'Datei für Spaltenbreitenspeicherung löschen

        On Error Resume Next

        Dim zielpfad As String
        If Mid(actpfad, Len(actpfad), 1) <> "\" Then
            zielpfad = actpfad & "\pvlg_spalten.txt"
        Else
            zielpfad = actpfad & "pvlg_spalten.txt"
        End If
        Kill(zielpfad)
        Call MsgBox("OK", vbInformation)
    End Sub
    ''' <summary>
    ''' Clears every filter and search field, then lists with flag 6. On Error Resume Next lets each
    ''' later step run even if an earlier one fails.
    ''' </summary>
    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        vonDatum_TextBox.Text = ""
        bisDatum_TextBox.Text = ""
        Land_TextBox.Text = ""
        Plz_Textbox.Text = ""
        Ort_TextBox.Text = ""
        Listennummer_TextBox.Text = ""
        Seek_ComboBox.SelectedIndex = -1
        Seek_TextBox.Text = ""
        Lieferscheinnummer_Textbox.Text = ""
        Rechnungsnummer_Textbox.Text = ""
        Paketscheinnummer_TextBox.Text = ""

        auflisten_flag = 6
        Aufträge_Auflisten()

    End Sub
    ''' <summary>
    ''' One handler serves four boxes. The sender is compared with each box to find the one to
    ''' whiten.
    ''' </summary>
    Private Sub Land_TextBox_LostFocus(sender As System.Object, e As System.EventArgs) Handles _
   Land_TextBox.LostFocus, Plz_Textbox.LostFocus, Ort_TextBox.LostFocus, Listennummer_TextBox.LostFocus
        On Error Resume Next
        If sender.Equals(Land_TextBox) Then
            Land_TextBox.BackColor = Color.White

        ElseIf sender.Equals(Plz_Textbox) Then
            Plz_Textbox.BackColor = Color.White

        ElseIf sender.Equals(Ort_TextBox) Then
            Ort_TextBox.BackColor = Color.White

        ElseIf sender.Equals(Listennummer_TextBox) Then
            Listennummer_TextBox.BackColor = Color.White

        End If
    End Sub
    Private Sub Land_TextBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles _
            Land_TextBox.TextChanged, Plz_Textbox.TextChanged, Ort_TextBox.TextChanged, Listennummer_TextBox.TextChanged

        ' Clearing these boxes in code also raises TextChanged. While ActivIndex is 0, such
        ' changes start no listing.
        If ActivIndex = 0 Then
            Exit Sub
        End If

        If sender.Equals(Land_TextBox) Then
            ' Land lists at exactly 2 characters and then tabs onward. Typing "DE" lists once, but
            ' "DEU" does not list again. Plz and Ort need at least 3 characters. Listennummer
            ' lists on every change, including when it is cleared.
            If Len(Land_TextBox.Text) = 2 Then
                'Aufträge auflisten
                auflisten_flag = 5 'Aufträge auflisten
                Aufträge_Auflisten()
                SendKeys.Send("{TAB}")
            End If
        ElseIf sender.Equals(Plz_Textbox) Then
            If Len(Plz_Textbox.Text) >= 3 Then
                'Aufträge auflisten
                auflisten_flag = 5 'Aufträge auflisten
                Aufträge_Auflisten()
            End If
        ElseIf sender.Equals(Ort_TextBox) Then
            If Len(Ort_TextBox.Text) >= 3 Then
                'Aufträge auflisten
                auflisten_flag = 5 'Aufträge auflisten
                Aufträge_Auflisten()
            End If
        Else
            'Aufträge auflisten
            auflisten_flag = 5 'Aufträge auflisten
            Aufträge_Auflisten()

        End If
        ' Puts focus back on the changed box after listing. For Land, the Tab queued by SendKeys
        ' is processed after this handler returns, so focus still moves to the next control.
        If sender.Equals(Land_TextBox) Then
            Land_TextBox.Select()
        ElseIf sender.Equals(Plz_Textbox) Then
            Plz_Textbox.Select()
        ElseIf sender.Equals(Ort_TextBox) Then
            Ort_TextBox.Select()
        ElseIf sender.Equals(Listennummer_TextBox) Then
            Listennummer_TextBox.Select()
        End If
    End Sub
    Private Sub Seek_TextBox_GotFocus(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles Seek_TextBox.GotFocus

        Seek_TextBox.BackColor = Color.LightYellow
    End Sub
    Private Sub Seek_TextBox_LostFocus(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles Seek_TextBox.LostFocus

        Seek_TextBox.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Enter and PageDown move forward with Tab. PageUp sends Shift+Tab, written "+" in SendKeys
    ''' notation, to move back.
    ''' </summary>
    Private Sub Seek_ComboBox_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Seek_ComboBox.KeyUp
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.PageDown Then
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.PageUp Then
            SendKeys.Send("+{TAB}")
        End If
    End Sub
    ''' <summary>
    ''' Every change, including clearing the box, re-lists with flag 5. Focus then goes back to the
    ''' box so typing can continue.
    ''' </summary>
    Private Sub Seek_TextBox_TextChanged(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles Seek_TextBox.TextChanged
        auflisten_flag = 5 'Aufträge auflisten
        Aufträge_Auflisten()
        Seek_TextBox.Select()

    End Sub
    ''' <summary>
    ''' Entering Such_Button1 clears the parcel number box.
    ''' </summary>
    Private Sub Such_Button1_GotFocus(sender As Object, e As EventArgs) Handles Such_Button1.GotFocus
        Paketscheinnummer_TextBox.Text = ""

    End Sub
    Public Sub Save_Feldname()
        'Feldnamen speichern
        On Error GoTo L1
        Dim Speicherpfad As String
        If Mid(actpfad, Len(actpfad), 1) <> "\" Then
            Speicherpfad = actpfad & "\pvlg_feldname.txt"
        Else
            Speicherpfad = actpfad & "pvlg_feldname.txt"
        End If

        Dim SW_file As StreamWriter

        SW_file = New StreamWriter(Speicherpfad)

        ' Stores the visible text rather than the index. Load_Feldname sets this text back.
        SW_file.WriteLine(Seek_ComboBox.Text)
        SW_file.Close()
L0:
        Exit Sub
L1:
        ErrorStr = Err.Number
        If ErrorStr <> "53" And ErrorStr <> "76" Then
            If SW_file IsNot Nothing Then SW_file.Close()
            Call ShowError()
        End If
        Resume L0
    End Sub
    Public Sub Load_Feldname()
        'Feldnamen laden
        On Error GoTo L1
        Dim Speicherpfad As String
        If Mid(actpfad, Len(actpfad), 1) <> "\" Then
            Speicherpfad = actpfad & "\pvlg_feldname.txt"
        Else
            Speicherpfad = actpfad & "pvlg_feldname.txt"
        End If
        Dim fe As System.IO.StreamReader
        fe = System.IO.File.OpenText(Speicherpfad)
        Dim feldname As String
        feldname = fe.ReadLine()
        fe.Close()
        ' An empty file leaves the combo box unchanged.
        If Len(feldname) > 0 Then
            Seek_ComboBox.Text = feldname
        End If
L0:
        Exit Sub
L1:
        ErrorStr = Err.Number
        If ErrorStr <> "53" And ErrorStr <> "76" Then
            Call ShowError()
        End If
        Resume L0
    End Sub
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick

    End Sub
    ''' <summary>
    ''' Pressing Enter in the tracking box starts the launch. Errors here are skipped.
    ''' </summary>
    Private Sub TextBox_Paketverfolgung_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox_Paketverfolgung.KeyUp
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then
            Paketverfolgung_Aufrufen()
        End If
    End Sub
    Public Sub Paketverfolgung_Aufrufen()
        Dim bestellform As New DPD_Paketverfolgung

        On Error GoTo L2
        ' The box's text serves both as the shared Internet_Link and as the file name of the
        ' process to start.
        Internet_Link = TextBox_Paketverfolgung.Text
        Dim prozess As New Process()
        prozess.StartInfo.FileName = TextBox_Paketverfolgung.Text
        prozess.StartInfo.WindowStyle = ProcessWindowStyle.Maximized
        prozess.StartInfo.CreateNoWindow = False
        ' StartInfo is passed on before Start, so any changes made to it apply to the launch.
        Unix_Öffner(prozess.StartInfo)
        prozess.Start()
        ' Close frees the Process object only. The started program keeps running.
        prozess.Close()
        Exit Sub
L1:
        Exit Sub
L2:
        ' On failure, the mouse is reset and the error is shown. Resume L1 then leaves the method.
        ResetMouse(Me)
        ShowError()
        Resume L1
    End Sub
    ''' <summary>
    ''' A double-click on any cell launches using the tracking box's current text, not the cell's
    ''' value.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        On Error Resume Next
        Paketverfolgung_Aufrufen()
    End Sub
End Class
