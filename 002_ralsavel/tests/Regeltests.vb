''' <summary>
''' The rules, branches and error paths that the archive viewer's jobs rest on.
''' </summary>
Public Class Regeltests

    ''' <summary>
    ''' The tracking link the program falls back on when pvlg.txt is missing or its second line is
    ''' blank.
    ''' </summary>
    Private Const Vorgabe As String = "https://tracking.dpd.de/cgi-bin/delistrack?typ=1&lang=de&pknr="

    ''' <summary>
    ''' Raises KeyPress at the box as a typed character would; returns the character that goes
    ''' through, Nothing when the box swallows it.
    ''' </summary>
    Private Shared Function Getippt(box As Control, zeichen As Char) As Char
        Dim e As New KeyPressEventArgs(zeichen)
        ' OnKeyPress is protected, so reflection calls it; the form's handler may change e.KeyChar
        ' or set Handled.
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {e})
        ' For a Char, Nothing is ChrW(0), so a handler passing ChrW(0) through would look
        ' swallowed.
        Return If(e.Handled, Nothing, e.KeyChar)
    End Function

    <Fact>
    Public Sub Datenpfad_txt_setzt_den_Datenpfad_usb_stick_txt_die_Flagge()
        Dim ordner As String = Neuer_Ordner()
        Module1.actpfad = ordner
        Module1.datenpfad = ordner

        ' Neither datenpfad.txt nor usb_stick.txt exists yet, so datenpfad keeps its value and the
        ' flag is 0.
        Module1.Check_Datenpfad()
        Module1.Check_USB_Stick()
        Assert.Equal(ordner, Module1.datenpfad)
        Assert.Equal(0, Module1.usb_stick_flag)

        ' Only the first line is taken; /zweite is ignored.
        File.WriteAllText(Path.Combine(ordner, "datenpfad.txt"), "/daten" & vbCrLf & "/zweite")
        ' An empty usb_stick.txt sets the flag, so the file's presence counts, not its text.
        File.WriteAllText(Path.Combine(ordner, "usb_stick.txt"), "")
        Module1.Check_Datenpfad()
        Module1.Check_USB_Stick()
        Assert.Equal("/daten", Module1.datenpfad)
        Assert.Equal(1, Module1.usb_stick_flag)
    End Sub

    <Fact>
    Public Sub Leere_Zeilen_der_pvlg_txt_behalten_die_Vorgaben_ein_falscher_Zoom_wird_gemeldet()
        Dim ordner As String = Programmordner()
        Dim pvlg As String = Path.Combine(ordner, "pvlg.txt")
        Dim daten As String = File.ReadAllLines(pvlg)(0)
        Dim form As DPD_WebForm = Starten(ordner)
        ' Written after start: a blank second line and a zoom that is not a number.
        File.WriteAllLines(pvlg, {daten, " ", daten, "viel"})

        Dim meldungen As List(Of String) = Testhilfen.Meldungen(Sub() form.Load_Anfangswerte())

        ' The bad zoom ends in the message naming Load_Anfangswerte, and the zoom label keeps the
        ' 150 read at start.
        Assert.Equal("Funktion Load_Anfangswerte", meldungen.Last())
        Assert.Equal("Zoom: 150", form.Zoom_Label.Text)
        form.Paketscheinnummern_ComboBox.SelectedIndex = 1
        ' Index 1 is R_Paketscheinnummer1 9001, joined to the fallback link because the second
        ' line was blank.
        Assert.Equal(Vorgabe & "9001", form.TextBox_Paketverfolgung.Text)
        form.Hide()
    End Sub

    <Fact>
    Public Sub Der_zuletzt_gewählte_Mandant_und_das_Suchfeld_kommen_beim_Start_zurück()
        Dim ordner As String = Programmordner()
        ' 1 selects MUS at start, which lists g-m1, and Ort selects the search field.
        File.WriteAllText(Path.Combine(ordner, "pvlg_mandant.txt"), "1" & vbCrLf)
        File.WriteAllText(Path.Combine(ordner, "pvlg_feldname.txt"), "Ort" & vbCrLf)

        Dim form As DPD_WebForm = Starten(ordner)

        Assert.Equal(1, form.Combo_Mandant.SelectedIndex)
        Assert.Equal({"g-m1"}, Zeilen(form))
        Assert.Equal("Ort", form.Seek_ComboBox.SelectedItem)
        form.Hide()
    End Sub

    <Fact>
    Public Sub Ein_ungültiges_Datum_und_von_nach_bis_melden_und_listen_nicht()
        Dim form As DPD_WebForm = Starten(Programmordner())
        ' A filter that would keep only g-z2; the unchanged rows show that both messages stop the
        ' listing before it applies.
        form.Lieferscheinnummer_Textbox.Text = "LS-2"

        ' Day 32 and month 13 are both out of range.
        form.vonDatum_TextBox.Text = "32.13.2026"
        Assert.Equal({"Zuerst ein gültiges Datum eingegeben"}, Testhilfen.Meldungen(Sub() form.Aufträge_Auflisten()))
        Assert.Equal({"g-z1", "g-z2"}, Zeilen(form))

        ' Tomorrow lies after the bis date the form holds, so the order check fails.
        form.vonDatum_TextBox.Text = Format(Now.AddDays(1), "dd.MM.yyyy")
        Assert.Equal({"<von Datum> ist grösser als <bis Datum>"}, Testhilfen.Meldungen(Sub() form.Aufträge_Auflisten()))
        Assert.Equal({"g-z1", "g-z2"}, Zeilen(form))
        form.Hide()
    End Sub

    <Fact>
    Public Sub Land_listet_ab_zwei_Zeichen_Plz_und_Ort_ab_drei_und_vergleichen_genau()
        Dim form As DPD_WebForm = Starten(Programmordner())
        ' Button1 first lists all three orders without date limits.
        form.Button1.PerformClick()

        form.Land_TextBox.Text = "A"
        ' One letter of Land and two digits of Plz are below the thresholds, so nothing is
        ' filtered.
        form.Plz_Textbox.Text = "10"
        Assert.Equal({"g-z1", "g-z2", "g-z3"}, Zeilen(form))
        form.Land_TextBox.Text = ""
        ' Plz compares exactly: 101 is no whole value of 1010, 80331 or 10115, so nothing lists.
        form.Plz_Textbox.Text = "101"
        Assert.Empty(Zeilen(form))
        form.Plz_Textbox.Text = "10115"
        Assert.Equal({"g-z3"}, Zeilen(form))

        form.Button1.PerformClick()
        ' Ort compares exactly too, so Wie does not match Wien.
        form.Ort_TextBox.Text = "Wie"
        Assert.Empty(Zeilen(form))
        form.Ort_TextBox.Text = "Wien"
        Assert.Equal({"g-z2"}, Zeilen(form))
        ' Without regard to case, as with Jet.
        form.Ort_TextBox.Text = "wien"
        Assert.Equal({"g-z2"}, Zeilen(form))
        form.Hide()
    End Sub

    <Fact>
    Public Sub Listennummer_und_Nummern_des_Mandanten_filtern_eine_falsche_Listennummer_wird_gemeldet()
        Dim form As DPD_WebForm = Starten(Programmordner())
        form.Button1.PerformClick()

        ' Listennummer filters on each change; 13 is g-z3's.
        form.Listennummer_TextBox.Text = "13"
        Assert.Equal({"g-z3"}, Zeilen(form))
        ' 1x is no number, and a single message reports the error.
        Dim meldungen As List(Of String) = Testhilfen.Meldungen(Sub() form.Listennummer_TextBox.Text = "1x")
        Assert.StartsWith("Folgender Fehler ist aufgetreten:", meldungen.Single())
        form.Listennummer_TextBox.Text = ""
        Assert.Equal({"g-z1", "g-z2", "g-z3"}, Zeilen(form))

        ' Rechnungsnummer takes effect only on an explicit Aufträge_Auflisten.
        form.Rechnungsnummer_Textbox.Text = "RE-2"
        form.Aufträge_Auflisten()
        Assert.Equal({"g-z2"}, Zeilen(form))
        form.Rechnungsnummer_Textbox.Text = ""
        ' 9001 stands in R_Paketscheinnummer1, not Paketscheinnummer1, yet g-z1 is found.
        form.Paketscheinnummer_TextBox.Text = "9001"
        form.Aufträge_Auflisten()
        Assert.Equal({"g-z1"}, Zeilen(form))
        form.Hide()
    End Sub

    <Fact>
    Public Sub Tasten_Ziffern_und_Punkt_im_Datum_Komma_wird_Punkt_Grossbuchstaben_im_Land()
        Dim form As DPD_WebForm = Starten(Programmordner())

        Assert.Equal("7"c, Getippt(form.vonDatum_TextBox, "7"c))
        ' In the date boxes a comma becomes a dot, letters are swallowed and backspace passes.
        Assert.Equal("."c, Getippt(form.vonDatum_TextBox, ","c))
        Assert.Equal(Nothing, Getippt(form.bisDatum_TextBox, "x"c))
        Assert.Equal(ChrW(8), Getippt(form.bisDatum_TextBox, ChrW(8)))
        ' Land upper-cases letters and swallows digits, and Enter in Plz is swallowed as well.
        Assert.Equal("D"c, Getippt(form.Land_TextBox, "d"c))
        Assert.Equal(Nothing, Getippt(form.Land_TextBox, "1"c))
        Assert.Equal(Nothing, Getippt(form.Plz_Textbox, ChrW(13)))
        form.Hide()
    End Sub

    <Fact>
    Public Sub Suche_in_allen_Mandanten_listet_beim_eigenen_Mandanten_und_meldet_keinen_Treffer()
        Dim form As DPD_WebForm = Starten(Programmordner())

        form.Paketscheinnummer_TextBox.Text = "9001"
        ' Enter searches all clients; 9001 is in ZZZ's own table, so the selection stays at index
        ' 0.
        Taste(form.Paketscheinnummer_TextBox, Keys.Enter)
        Assert.Equal(0, form.Combo_Mandant.SelectedIndex)
        Assert.Equal({"g-z1"}, Zeilen(form))

        form.Rechnungsnummer_Textbox.Text = "RE-X"
        ' RE-X is in no client's table.
        Assert.Equal({"Kein Auftrag mit den eingegebenen Daten gefunden"}, Testhilfen.Meldungen(Sub() Taste(form.Rechnungsnummer_Textbox, Keys.Enter)))
        form.Hide()
    End Sub

    <Fact>
    Public Sub Anfangswerte_ohne_pvlg_txt_zeigen_die_Vorgaben_Abbrechen_schreibt_nichts()
        Dim ordner As String = Programmordner()
        Dim form As DPD_WebForm = Starten(ordner)
        ' pvlg.txt is gone when the dialog opens, so it shows the fallbacks: the program folder
        ' for both paths, the fallback link and zoom 0.
        File.Delete(Path.Combine(ordner, "pvlg.txt"))
        Dim gezeigt As String = Nothing

        Testhilfen.Meldungen(
            Sub() form.AnfangswerteToolStripMenuItem.PerformClick(),
            Sub(dialog)
                Dim anfangswerte As AllgemeinInp = dialog
                gezeigt = String.Join("|", anfangswerte.TextBox1.Text, anfangswerte.TextBox2.Text, anfangswerte.TextBox3.Text, anfangswerte.TextBox4.Text)
                anfangswerte.TextBox4.Text = "300"
                ' Abbrechen after an edit must write no pvlg.txt.
                anfangswerte.AbbrechenButton.PerformClick()
            End Sub)

        Assert.Equal(String.Join("|", ordner, Vorgabe, ordner, "0"), gezeigt)
        Assert.False(File.Exists(Path.Combine(ordner, "pvlg.txt")))
        form.Hide()
    End Sub

End Class
