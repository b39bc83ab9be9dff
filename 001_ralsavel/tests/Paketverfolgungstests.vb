Imports CefSharp.WinForms

Public Class Paketverfolgungstests

    ''' <summary>
    ''' Address the form is expected to load when it is started without a link; the test below
    ''' checks it against the browser's address.
    ''' </summary>
    Private Const Vorgabe As String = "https://tracking.dpd.de/cgi-bin/delistrack?typ=1&lang=de&pknr="

    ''' <summary>
    ''' Single throws when the panel holds no browser or more than one, so a form that creates a
    ''' second browser fails every test that uses this.
    ''' </summary>
    Private Shared Function Browser(form As DPD_WebForm) As ChromiumWebBrowser
        Return form.panBrowser.Controls.OfType(Of ChromiumWebBrowser)().Single()
    End Function

    Private Shared Function Aufrufe(form As DPD_WebForm) As Integer
        ' Reads the form's private call counter through reflection. If the field is renamed,
        ' GetField returns Nothing and GetValue throws, so this name must follow the form.
        Return GetType(DPD_WebForm).GetField("anz_browser_aufrufe", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form)
    End Function

    ''' <summary>
    ''' The link is set before the form is constructed and shown, because the form's start-up takes
    ''' it from Module1.
    ''' </summary>
    Private Shared Function Geöffnet(link As String) As DPD_WebForm
        Wachen()
        Module1.Paketverfolgung_Link = link
        Dim form As New DPD_WebForm
        form.Show()
        Warten()
        Return form
    End Function

    <Fact>
    Public Sub Zeigt_den_Link_im_Feld_und_gibt_ihn_dem_Browser()
        Dim form As DPD_WebForm = Geöffnet("https://tracking.example.invalid/?pknr=4711")

        Assert.Equal("Paketverfolgung", form.Text)
        Assert.Equal("https://tracking.example.invalid/?pknr=4711", form.TextBox_Paketverfolgung.Text)
        Assert.Equal("https://tracking.example.invalid/?pknr=4711", Browser(form).Address)
        ' Opening with a link counts as one call.
        Assert.Equal(1, Aufrufe(form))
        form.Hide()
    End Sub

    <Fact>
    Public Sub Start_nimmt_den_letzten_Link_der_Befehlszeile_und_den_Datenpfad_aus_datenpfad_txt()
        Dim ordner As String = Neuer_Ordner()
        File.WriteAllText(Path.Combine(ordner, "datenpfad.txt"), "/daten/archiv" & vbCrLf & "/zweite/zeile")

        Dim ausgabe As String = Im_eigenen_Prozess(ordner, "schliessen", "https://a.invalid/1", "https://a.invalid/2", "")

        Assert.Contains("FENSTER Paketverfolgung", ausgabe)
        ' The trailing vbLf makes sure only the first line of datenpfad.txt was used, not
        ' "/daten/archiv" followed by more text.
        Assert.Contains("datenpfad=/daten/archiv" & vbLf, ausgabe)
        ' The trailing empty argument is expected to be ignored, so the last non-empty link wins.
        Assert.Contains("TextBox_Paketverfolgung=https://a.invalid/2" & vbLf, ausgabe)
        Assert.Contains("ChromiumWebBrowser =https://a.invalid/2" & vbLf, ausgabe)
    End Sub

    <Fact>
    Public Sub Schliessen_beendet_das_Programm_das_ohne_Link_die_Vorgabe_lädt()
        Dim ordner As String = Neuer_Ordner()

        Dim ausgabe As String = Im_eigenen_Prozess(ordner, "schliessen")

        Assert.Contains("datenpfad=" & ordner & vbLf, ausgabe)
        Assert.Contains("ChromiumWebBrowser =" & Vorgabe & vbLf, ausgabe)
    End Sub

    <Fact>
    Public Sub Knopf_und_Enter_laden_das_Feld_ein_leeres_Feld_lädt_und_zählt_nicht()
        Dim form As DPD_WebForm = Geöffnet("")
        Dim browserform As ChromiumWebBrowser = Browser(form)

        form.TextBox_Paketverfolgung.Text = "https://a.invalid/knopf"
        form.Button2.PerformClick()
        Assert.Equal("https://a.invalid/knopf", browserform.Address)

        form.TextBox_Paketverfolgung.Text = "https://a.invalid/enter"
        Taste(form.TextBox_Paketverfolgung, Keys.Enter)
        Assert.Equal("https://a.invalid/enter", browserform.Address)

        ' An empty field must leave the browser on the previous address and not count: 0 at
        ' opening with "", plus 1 for the button, plus 1 for Enter, gives 2.
        form.TextBox_Paketverfolgung.Text = ""
        form.Button2.PerformClick()
        Assert.Equal("https://a.invalid/enter", browserform.Address)
        Assert.Equal(2, Aufrufe(form))
        form.Hide()
    End Sub

    <Fact>
    Public Sub Fünf_Aufrufe_beenden_die_Testversion_nicht()
        Dim form As DPD_WebForm = Geöffnet("https://a.invalid/1")

        Dim meldungen As List(Of String) = Testhilfen.Meldungen(
            Sub()
                ' Four clicks plus the opening call make five calls, which must still pass without
                ' any message.
                For i As Integer = 2 To 5
                    form.Button2.PerformClick()
                Next
            End Sub)

        Assert.Empty(meldungen)
        Assert.Equal(5, Aufrufe(form))
        Assert.True(form.Visible)
        form.Hide()
    End Sub

    <Fact>
    Public Sub Der_sechste_Aufruf_meldet_das_Ende_der_Testversion_und_beendet_das_Programm()
        Dim ordner As String = Neuer_Ordner()

        Dim ausgabe As String = Im_eigenen_Prozess(ordner, "klick:Button2:5", "https://a.invalid/1")

        ' The message text is matched in full, so any change to its wording must also be made
        ' here.
        Assert.Contains("MELDUNG Sitzung der Testversion ist abgelaufen (max. 5 Aufrufe)", ausgabe)
    End Sub

End Class
