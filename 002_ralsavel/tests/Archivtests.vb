''' <summary>
''' One test for each job of the archive viewer, through the program's own code.
''' </summary>
Public Class Archivtests

    <Fact>
    Public Sub Wartung_startet_das_Wartungsprogramm_und_endet_ohne_Fenster()
        ' The PATH change comes before the child process starts, so the program finds the
        ' recording xdg-open.
        Dim protokoll As String = Aufgezeichnete_Öffnungen()
        Dim ordner As String = Programmordner()
        ' The test expects this line, Wartung, to be opened relative to the program folder.
        File.WriteAllText(Path.Combine(ordner, "wartung.txt"), "Wartung" & vbCrLf)

        Dim ausgabe As String = Im_eigenen_Prozess(ordner, "warten")

        Assert.DoesNotContain("FENSTER", ausgabe)
        Assert.Equal(ordner & "/Wartung", File.ReadAllText(protokoll).Trim())
    End Sub

    <Fact>
    Public Sub Ohne_Archiv_meldet_das_Programm_öffnet_die_Anfangswerte_und_endet()
        Dim ordner As String = Programmordner(mitArchiv:=False)
        ' Without pvlg.txt the program looks for Archiv.mdb in the program folder itself, where
        ' Programmordner never puts one.
        File.Delete(Path.Combine(ordner, "pvlg.txt"))

        Dim ausgabe As String = Im_eigenen_Prozess(ordner, "warten")

        ' The expected text joins folder and file with a backslash, and AllgemeinInp follows on
        ' the next output line.
        Assert.Contains("MELDUNG Die Datei " & ordner & "\Archiv.mdb wurde nicht gefunden, bitte Pfad korrgieren und Programm neu starten" & vbLf & "DIALOG AllgemeinInp", ausgabe)
    End Sub

    <Fact>
    Public Sub Listet_die_Mandanten_nach_Name1_und_die_Aufträge_des_ersten_der_letzten_sieben_Tage()
        ' Alpha AG sorts before Beta GmbH, so ZZZ is index 0; of its orders from today, 3 and 10
        ' days back, the last falls outside seven days.
        Dim form As DPD_WebForm = Starten(Programmordner())

        ' Only MUS has a Kunden_Nr, so only its entry ends with Kunden-Nr.: 4711, while ZZZ's NULL
        ' adds nothing.
        Assert.Equal({"Alpha AG, Ring 2, AT-1010 Wien (ZZZ)", "Beta GmbH, Hauptstr. 1, DE-10115 Berlin (MUS)   Kunden-Nr.: 4711"}, form.Combo_Mandant.Items.Cast(Of String)())
        Assert.Equal(0, form.Combo_Mandant.SelectedIndex)
        ' g-z2 was inserted before g-z1, so the expected order is not the order of insertion.
        Assert.Equal({"g-z1", "g-z2"}, Zeilen(form))
        Assert.Equal("Zoom: 150", form.Zoom_Label.Text)
        Dim spalten As DataGridViewColumn() = form.DataGridView1.Columns.Cast(Of DataGridViewColumn)().ToArray()
        ' Exactly the last ten columns are hidden and each one before them is shown; a failing
        ' column reports its name.
        Assert.All(spalten.Take(spalten.Length - 10), Sub(s) Assert.True(s.Visible, s.Name))
        Assert.All(spalten.Skip(spalten.Length - 10), Sub(s) Assert.False(s.Visible, s.Name))

        ' Setting the index alone relists the orders: MUS holds only g-m1, one day back.
        form.Combo_Mandant.SelectedIndex = 1

        Assert.Equal({"g-m1"}, Zeilen(form))
        Assert.False(form.DataGridView1.Columns("R_Paketscheinnummer20").Visible)
        form.Hide()
    End Sub

    <Fact>
    Public Sub Filter_grenzen_die_Aufträge_ein_und_Alle_Aufträge_hebt_sie_auf()
        Dim form As DPD_WebForm = Starten(Programmordner())

        ' Four to two days back holds only g-z2, dated three days back.
        form.vonDatum_TextBox.Text = Format(Now.AddDays(-4), "dd.MM.yyyy")
        form.bisDatum_TextBox.Text = Format(Now.AddDays(-2), "dd.MM.yyyy")
        form.Aufträge_Auflisten()
        Assert.Equal({"g-z2"}, Zeilen(form))

        ' Button1 also clears the dates, so g-z3 from ten days back now shows too.
        form.Button1.PerformClick()
        Assert.Equal({"g-z1", "g-z2", "g-z3"}, Zeilen(form))
        Assert.Equal("", form.vonDatum_TextBox.Text)

        ' Typing in Land relists without a call to Aufträge_Auflisten; only the two DE orders
        ' stay.
        form.Land_TextBox.Text = "DE"
        Assert.Equal({"g-z1", "g-z3"}, Zeilen(form))
        ' The % passes into the comparison as a wildcard, so Mü% matches München.
        form.Ort_TextBox.Text = "Mü%"
        Assert.Equal({"g-z1"}, Zeilen(form))

        form.Button1.PerformClick()
        form.Seek_ComboBox.SelectedItem = "Name_1"
        form.Seek_TextBox.Text = "Olaf Alt"
        Assert.Equal({"g-z3"}, Zeilen(form))
        form.Hide()
    End Sub

    <Fact>
    Public Sub Suche_in_allen_Mandanten_wechselt_zum_Mandanten_mit_dem_Auftrag()
        Dim form As DPD_WebForm = Starten(Programmordner())

        ' LS-M exists only in MUS's table, so the search switches the selection from ZZZ to index
        ' 1.
        form.Lieferscheinnummer_Textbox.Text = "LS-M"
        form.Such_Button1.PerformClick()

        Assert.Equal(1, form.Combo_Mandant.SelectedIndex)
        Assert.Equal({"g-m1"}, Zeilen(form))
        form.Hide()
    End Sub

    <Fact>
    Public Sub Zeigt_Empfänger_Paketart_und_Paketnummern_des_gewählten_Auftrags()
        Dim form As DPD_WebForm = Starten(Programmordner())

        ' The lines here end in vbLf followed by vbCr, while Paket_Info_Label uses vbCrLf.
        Assert.Equal("Kunden-Nr.: K1" & vbLf & vbCr & "Erika Muster" & vbLf & vbCr & "Weg 1" & vbLf & vbCr & "DE-80331 München" & vbLf & vbCr & "Ls-Nr.: LS-1 Re-Nr.: RE-1", form.Empfängeradresse_Label.Text)
        ' K1 has Paketscheinart 3, Express_Paket E12, Universal_Flag 3 and UN_Nummer_GGS1 1234; K2
        ' below, with 0 and three NULLs, gives only NP.
        Assert.Equal("NN/E12/Predict/Reifen/GG" & vbCrLf & "Listen-Nr.: 11", form.Paket_Info_Label.Text)
        Assert.NotNull(form.Mandant_PictureBox.Image)
        ' K1's Paketscheinnummer1, R_Paketscheinnummer1 and Paketscheinnummer2 in that order, with
        ' the first preselected to build the link.
        Assert.Equal({"0001", "9001", "0002"}, form.Paketscheinnummern_ComboBox.Items.Cast(Of String)())
        Assert.Equal(Link & "0001", form.TextBox_Paketverfolgung.Text)

        form.Paketscheinnummern_ComboBox.SelectedIndex = 2
        Assert.Equal(Link & "0002", form.TextBox_Paketverfolgung.Text)

        ' Row 1 is g-z2, so after the key the label must show K2's Listennummer 12.
        form.DataGridView1.CurrentCell = form.DataGridView1.Rows(1).Cells(0)
        Taste(form.DataGridView1, Keys.Down)
        Assert.Equal("NP" & vbCrLf & "Listen-Nr.: 12", form.Paket_Info_Label.Text)
        form.Hide()
    End Sub

    <Fact>
    Public Sub Seite_aufrufen_und_Zeilenklick_geben_den_Link_dem_Browser_des_Desktops()
        Dim protokoll As String = Aufgezeichnete_Öffnungen()
        Dim form As DPD_WebForm = Starten(Programmordner())

        ' Button2 opens g-z1's 0001; the click on row 1 then opens g-z2's 0003, giving two log
        ' lines in that order.
        form.Button2.PerformClick()
        form.DataGridView1.CurrentCell = form.DataGridView1.Rows(1).Cells(0)
        ' OnCellClick is protected, so reflection raises CellClick as a mouse click would.
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.DataGridView1, {New DataGridViewCellEventArgs(0, 1)})
        Warten()

        Assert.Equal({Link & "0001", Link & "0003"}, File.ReadAllLines(protokoll))
        form.Hide()
    End Sub

    <Fact>
    Public Sub Anfangswerte_zeigen_pvlg_txt_übernehmen_den_Ordner_der_gewählten_Datei_und_speichern()
        Dim ordner As String = Programmordner()
        Dim form As DPD_WebForm = Starten(ordner)
        Dim daten As String = File.ReadAllLines(Path.Combine(ordner, "pvlg.txt"))(0)
        Dim gezeigt As String = Nothing
        Dim gewählt As Integer

        ' The callback runs on repeated calls while dialogs are open; gezeigt and gewählt carry
        ' state between calls so each step runs once and in order.
        Testhilfen.Meldungen(
            Sub() form.AnfangswerteToolStripMenuItem.PerformClick(),
            Sub(dialog)
                Dim anfangswerte As AllgemeinInp = TryCast(dialog, AllgemeinInp)
                If anfangswerte Is Nothing Then
                    ' Any dialog that is not AllgemeinInp is taken as the file dialog, reached
                    ' through the single open AllgemeinInp.
                    Dim auswahl As OpenFileDialog = Application.OpenForms.OfType(Of AllgemeinInp)().Single().OpenFileDialog1
                    Feld(auswahl, "fileNameComboBox").Text = Path.Combine(daten, "Archiv.mdb")
                    Feld(auswahl, "openSaveButton").PerformClick()
                    gewählt = 1
                ElseIf gezeigt Is Nothing Then
                    gezeigt = String.Join("|", anfangswerte.TextBox1.Text, anfangswerte.TextBox2.Text, anfangswerte.TextBox3.Text, anfangswerte.TextBox4.Text)
                    ' Outside the timer's tick, since the file dialog waits for it.
                    anfangswerte.BeginInvoke(Sub() anfangswerte.AuswButton.PerformClick())
                ElseIf gewählt > 0 Then
                    ' A few ticks after the choice, when the file dialog has gone.
                    gewählt += 1
                    ' gewählt goes 2, 3 and 4 on the later calls, so only the third call after the
                    ' choice saves.
                    If gewählt < 4 Then Exit Sub
                    anfangswerte.TextBox4.Text = "200"
                    anfangswerte.SpeichernButton.PerformClick()
                End If
            End Sub)

        Assert.Equal(String.Join("|", daten, Link, daten, "150"), gezeigt)
        ' The first line becomes the chosen file's folder with a trailing slash, and the fourth
        ' takes the new 200.
        Assert.Equal({daten & "/", Link, daten, "200"}, File.ReadAllLines(Path.Combine(ordner, "pvlg.txt")))
        form.Hide()
    End Sub

    <Fact>
    Public Sub Spaltenbreiten_werden_gespeichert_beim_Auflisten_gesetzt_und_gelöscht()
        Dim ordner As String = Programmordner()
        Dim form As DPD_WebForm = Starten(ordner)
        Dim datei As String = Path.Combine(ordner, "pvlg_spalten.txt")

        ' A width no default gives, so the relisting by Button1 shows it came from the file.
        form.DataGridView1.Columns(1).Width = 123
        Assert.Equal({"Ok"}, Testhilfen.Meldungen(Sub() form.SpaltenbreitenSpeichernToolStripMenuItem.PerformClick()))
        ' The file holds one line per grid column but one.
        Assert.Equal(form.DataGridView1.Columns.Count - 1, File.ReadAllLines(datei).Length)

        form.Button1.PerformClick()
        Assert.Equal(123, form.DataGridView1.Columns(1).Width)

        ' The two messages, Ok and OK, differ in case and are compared exactly.
        Assert.Equal({"OK"}, Testhilfen.Meldungen(Sub() form.DateiFürSpaltenbreitenLöschenToolStripMenuItem.PerformClick()))
        Assert.False(File.Exists(datei))
        form.Hide()
    End Sub

    <Fact>
    Public Sub Schliessen_speichert_Mandant_und_Suchfeld_und_beendet_das_Programm()
        Dim ordner As String = Programmordner()
        Dim feldname As String = Path.Combine(ordner, "pvlg_feldname.txt")
        File.WriteAllText(feldname, "Ort" & vbCrLf)
        ' The old write time shows that closing rewrites the file although its text stays Ort.
        File.SetLastWriteTime(feldname, New Date(2000, 1, 1))

        Dim ausgabe As String = Im_eigenen_Prozess(ordner, "schliessen")

        Assert.Contains("FENSTER", ausgabe)
        ' 0 is the index of Alpha AG, selected at start.
        Assert.Equal({"0"}, File.ReadAllLines(Path.Combine(ordner, "pvlg_mandant.txt")))
        Assert.Equal({"Ort"}, File.ReadAllLines(feldname))
        Assert.True(File.GetLastWriteTime(feldname) > New Date(2000, 1, 1))
    End Sub

    <Fact>
    Public Sub Programm_beenden_beendet_das_Programm()
        Dim ausgabe As String = Im_eigenen_Prozess(Programmordner(), "klick:ProgrammBeendenToolStripMenuItem:1")

        Assert.Contains("FENSTER", ausgabe)
    End Sub

    Private Shared Function Feld(auswahl As FileDialog, name As String) As Object
        ' GetField gives Nothing for a field name FileDialog lacks, and GetValue then throws.
        Return GetType(FileDialog).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(auswahl)
    End Function

End Class
