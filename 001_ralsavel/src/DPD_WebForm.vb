' A Windows form hosts an embedded Chromium browser that opens a parcel-tracking address. The
' address comes from Paketverfolgung_Link on the first showing, or from the text box when Enter or
' Button2 is pressed. Every route ends in Paketverfolgung_Aufrufen, which counts loads in
' anz_browser_aufrufe and ends the program after the sixth. Closing the form also ends the whole
' application.
Imports ADODB
Imports System.Threading
Imports System
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports System.Threading.Thread
Imports System.Xml.Serialization
Imports System.Drawing.Imaging
Imports System.Net.Mail
Imports CefSharp
Imports CefSharp.WinForms
Friend Class DPD_WebForm

    Private WithEvents browser As CefSharp.WinForms.ChromiumWebBrowser
    ''' <summary>
    ''' Stays 0 until the form is first shown, so the Shown logic runs only once.
    ''' </summary>
    Private ActivIndex As Integer
    Private auflisten_flag As Integer
    Private anz_browser_aufrufe As Integer
    Private AnzTimer_Minuten As Long

    Private Sub DPD_WebForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' End stops the whole process, not just this form.
        On Error Resume Next
        End
    End Sub

    Private Sub DPD_WebForm_Load(sender As Object, e As EventArgs) Handles Me.Load


        On Error GoTo Fehler_aufgetreten

        ActivIndex = 0
        anz_browser_aufrufe = 0
        AnzTimer_Minuten = 0
        WindowState = FormWindowState.Maximized
        ResetMouse(WebForm)

Ende:
        Exit Sub
Fehler_aufgetreten:
        ShowError()
        Resume Ende

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error Resume Next
        Call Paketverfolgung_Aufrufen()
    End Sub

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        Dim CefSharpSettings As New CefSharp.CefSettings
        ' CefSharp may be initialized only once per process, so a second instance of this form
        ' skips it.
        If CefSharp.Cef.IsInitialized = False Then
            CefSharp.Cef.Initialize(CefSharpSettings)
        End If

        ' Starts with an empty address; pages are loaded later through browser.Load.
        browser = New CefSharp.WinForms.ChromiumWebBrowser("", Nothing)

        panBrowser.Controls.Add(browser)

    End Sub
    Private Sub DPD_WebForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown


        On Error GoTo Fehler_aufgetreten

        System.Windows.Forms.Application.DoEvents()
        ' After pending messages are processed, a single Alt keystroke is sent to the active
        ' window.
        System.Windows.Forms.SendKeys.Send("%")

        If ActivIndex = 0 Then
            ActivIndex = ActivIndex + 1
            Me.Text = "Paketverfolgung"
            ' An empty link leaves the text box and browser untouched.
            If Len(Paketverfolgung_Link) > 0 Then
                TextBox_Paketverfolgung.Text = Paketverfolgung_Link
                Call Paketverfolgung_Aufrufen()
            End If
        Else
            GoTo Ende
        End If

Ende:
        Exit Sub
Fehler_aufgetreten:
        ShowError()
        Resume Ende


    End Sub

    Private Sub ProgrammBeendenToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Me.Close()
        End
    End Sub

    Private Sub ProgrammBeendenToolStripMenuItem_Click_1(sender As Object, e As EventArgs)
        Me.Close()
        End
    End Sub

    Private Sub SpaltenbreitenSpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub DateiFürSpaltenbreitenLöschenToolStripMenuItem_Click(sender As Object, e As EventArgs)
        On Error Resume Next
        Dim defaultpath As String
        ' Adds a backslash only when actpfad lacks one, e.g. "C:\App" gives
        ' "C:\App\pvlg_spalten.txt".
        If Mid(actpfad, Len(actpfad), 1) <> "\" Then
            defaultpath = actpfad + "\pvlg_spalten.txt"
        Else
            defaultpath = actpfad + "pvlg_spalten.txt"
        End If
        ' With Resume Next, a missing file still shows "OK".
        Kill(defaultpath)
        MsgBox("OK", MsgBoxStyle.Information)
    End Sub

    Private Sub TextBox_Paketverfolgung_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_Paketverfolgung.KeyUp
        On Error Resume Next
        If e.KeyCode = Keys.Enter Then
            Call Paketverfolgung_Aufrufen()
        End If
    End Sub

    Public Sub Paketverfolgung_Aufrufen()

        Dim Fenstertitel As String

        On Error GoTo Fehler_aufgetreten

        Fenstertitel = Me.Text

        SetHourGlass(Me)

        If Len(TextBox_Paketverfolgung.Text) > 0 Then
            Me.Text = "Seite wird aufgerufen, bitte einen Moment Geduld..."
            ' Blocks the UI thread for one second while the waiting title is set.
            Call Thread.Sleep(1000)
            anz_browser_aufrufe = anz_browser_aufrufe + 1
            ' Load returns before the page finishes, so the old title comes back at once.
            browser.Load(TextBox_Paketverfolgung.Text)
            Me.Text = Fenstertitel
        End If

        ' The count rises only for non-empty text; the sixth such call still loads, reaches 6 here
        ' and then ends the program.
        If anz_browser_aufrufe > 5 Then
            MsgBox("Sitzung der Testversion ist abgelaufen (max. 5 Aufrufe)", MsgBoxStyle.Information)
            Me.Close()
            End
        End If

Ende:
        ResetMouse(Me)
        Exit Sub

Fehler_aufgetreten:
        ' The cursor is reset before the error message so it doesn't stay busy.
        ResetMouse(Me)
        ShowError()
        Resume Ende
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
