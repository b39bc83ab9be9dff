''' <summary>
''' Settings dialog that keeps four values in the file pvlg.txt inside the folder actpfad. On load
''' the text boxes first get defaults, then Load_Anfangswerte replaces each with the matching
''' non-blank line of the file; if the file does not exist, the defaults stay. Save_Anfangswerte
''' writes the four trimmed values back in the same order, so line order is the file format. The two
''' browse buttons fill the first and third box from a chosen .mdb file via Pfad.
''' </summary>
Public Class AllgemeinInp

    Private MyCheckBox(30)

    ''' <summary>
    ''' Has no Handles clause, so no event runs it; the Cancel button is wired to
    ''' AbbrechenButton_Click_1.
    ''' </summary>
    Private Sub AbbrechenButton_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub AllgemeinInp_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        On Error Resume Next
    End Sub

    Private Sub AllgemeinInp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo Err_Form_Load
        ' Centres the form on the primary screen, e.g. screen width 1920 and form width 600 give
        ' Left 660.
        Me.Left = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        Me.Top = (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2
        ' Pressing Escape acts like the Cancel button, closing without saving.
        Me.CancelButton = AbbrechenButton
        TextBox1.Text = actpfad
        TextBox2.Text = "https://tracking.dpd.de/cgi-bin/delistrack?typ=1&lang=de&pknr="
        TextBox3.Text = actpfad
        ' Default for the numeric field; its KeyPress handler only lets digits and Backspace
        ' through.
        TextBox4.Text = 0
        Call Load_Anfangswerte()
Exit_Form_Load:
        Exit Sub
Err_Form_Load:
        Call ShowError()
        Resume Exit_Form_Load
    End Sub
    Sub Load_Anfangswerte()
        Dim neuzeile As String
        On Error GoTo Err_Load_Anfangswerte
        Dim filename As String
        ' Adds a backslash only when actpfad lacks one, so "C:\Daten" and "C:\Daten\" both give
        ' "C:\Daten\pvlg.txt".
        If Mid(actpfad, Len(actpfad), 1) <> "\" Then
            filename = actpfad & "\pvlg.txt"
        Else
            filename = actpfad & "pvlg.txt"
        End If
        Dim objreader As New System.IO.StreamReader(filename)
        neuzeile = objreader.ReadLine()
        ' A blank or missing line leaves the default in place, because Trim of Nothing gives an
        ' empty string; only this first value is trimmed on reading.
        If Len(Trim(neuzeile)) > 0 Then TextBox1.Text = Trim(neuzeile)
        neuzeile = objreader.ReadLine()
        If Len(Trim(neuzeile)) > 0 Then TextBox2.Text = neuzeile
        neuzeile = objreader.ReadLine()
        If Len(Trim(neuzeile)) > 0 Then TextBox3.Text = neuzeile

        neuzeile = objreader.ReadLine()
        If Len(Trim(neuzeile)) > 0 Then TextBox4.Text = neuzeile

        objreader.Close()
Exit_Load_Anfangswerte:
        Exit Sub
Err_Load_Anfangswerte:
        ' Error 53 (file not found) is expected on first use and is ignored silently.
        If Err.Number <> 53 Then
            Call ShowError()
            MsgBox("Funktion Load_Anfangswerte", vbInformation)
        End If
        Resume Exit_Load_Anfangswerte
    End Sub
    Sub Save_Anfangswerte()
        On Error GoTo Err_Save_Anfangswerte
        Dim filename As String
        If Mid(actpfad, Len(actpfad), 1) <> "\" Then
            filename = actpfad & "\pvlg.txt"
        Else
            filename = actpfad & "pvlg.txt"
        End If
        ' Creates or overwrites pvlg.txt, so every save rewrites all four lines.
        Dim objWriter As New System.IO.StreamWriter(filename)
        objWriter.WriteLine(Trim(TextBox1.Text))
        objWriter.WriteLine(Trim(TextBox2.Text))
        objWriter.WriteLine(Trim(TextBox3.Text))
        objWriter.WriteLine(Trim(TextBox4.Text))
        objWriter.Close()
Exit_Save_Anfangswerte:
        Exit Sub
Err_Save_Anfangswerte:
        If Err.Number <> 53 Then
            Call ShowError()
            MsgBox("Funktion Save_Anfangswerte", vbInformation)
        End If
        Resume Exit_Save_Anfangswerte
    End Sub

    Private Sub AllgemeinInp_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Application.DoEvents()
        ' Sends a single Alt keystroke once the form is visible, after DoEvents has let it finish
        ' painting.
        SendKeys.Send("%")
    End Sub

    ''' <summary>
    ''' For TextBox1 and TextBox2, Enter is swallowed and a semicolon is turned into a null
    ''' character, so neither can reach the saved lines.
    ''' </summary>
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress, TextBox2.KeyPress
        On Error Resume Next
        If e.KeyChar = vbCr Then
            e.KeyChar = vbNullChar
            e.Handled = True
        End If

        If e.KeyChar = ";" Then
            e.KeyChar = vbNullChar
        End If
    End Sub

    Private Sub SpeichernButton_Click(sender As Object, e As EventArgs) Handles SpeichernButton.Click

        Call Save_Anfangswerte()
        Me.Close()
    End Sub

    Private Sub AbbrechenButton_Click_1(sender As Object, e As EventArgs) Handles AbbrechenButton.Click
        Me.Close()
    End Sub

    Private Sub AuswButton_Click(sender As Object, e As EventArgs) Handles AuswButton.Click
        Dim sDatei As String
        On Error GoTo Err_AuswButton_Click

        OpenFileDialog1.Title = "Archiv.mdb auswählen"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.DefaultExt = ""
        OpenFileDialog1.AddExtension = True
        ' The pattern is "*mdb" without a dot, so any name ending in mdb is listed.
        OpenFileDialog1.Filter = "Archiv.mdb (*.mdb)|*mdb"

        If OpenFileDialog1.ShowDialog <> DialogResult.OK Then GoTo Exit_AuswButton_Click

        sDatei = OpenFileDialog1.FileName

        TextBox1.Text = Pfad(sDatei)
Exit_AuswButton_Click:
        Exit Sub
Err_AuswButton_Click:
        ' Error 32755 is not reported; all other errors are shown.
        If Err.Number <> 32755 Then Call ShowError()
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim sDatei As String
        On Error GoTo Err_Button1_Click

        OpenFileDialog1.Title = "Vorblg.mdb auswählen"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.DefaultExt = ""
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.Filter = "Vorblg.mdb (*.mdb)|*mdb"

        If OpenFileDialog1.ShowDialog <> DialogResult.OK Then GoTo Exit_Button1_Click

        sDatei = OpenFileDialog1.FileName

        TextBox3.Text = Pfad(sDatei)
Exit_Button1_Click:
        Exit Sub
Err_Button1_Click:
        If Err.Number <> 32755 Then Call ShowError()
    End Sub
    Private Sub TextBox4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox4.KeyPress
        On Error Resume Next
        ' Anything other than a digit or Backspace is replaced by the null character and marked
        ' handled, so typing cannot put a non-number in this box.
        If e.KeyChar < "0" Or e.KeyChar > "9" Then 'wenn Taste keine Zahl, 
            If e.KeyChar <> vbBack Then 'und auch nicht Correctur, dann
                e.KeyChar = vbNullChar  'Ascii Code 0 (Nullzeichen) an Windows zurückgeben
                e.Handled = True        'im Formular unter Standard OK
            End If                      'wirkt e.Keychar = vbNullChar aufheben
        End If
    End Sub

    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged

    End Sub
End Class
